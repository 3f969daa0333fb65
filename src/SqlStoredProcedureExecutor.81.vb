' Runs a set of SQL stored procedures that each return a DataSet. Each procedure gets Shared
' overloads that differ only in whether a DbTransaction and a connection-string name are supplied.
' The shorter overloads pass Nothing for what they lack and forward to the longest one. That
' overload resolves a Database, builds a stored-procedure command, maps nullable arguments to
' values or DBNull, executes it, and copies the procedure's return value and @error text back
' through ByRef arguments. The caller owns any transaction; without one, the command's connection
' is closed afterwards if it is still open.
Option Explicit On
Option Strict On

Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data ' For using ConfigManager

Partial Public Class SqlStoredProcedureExecutor


#Region " pr_de_GetLAEmployee "

    ''' <summary>
    ''' Shortest overload: no transaction and no connection-string name, so the call runs on its own
    ''' connection against the configured default database.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLAEmployee(ByRef return_value As System.Nullable(Of Int32), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Passing Nothing as connectionStringName makes the full overload take the
        ' ConfigManager.ConnectionStringName branch.
        Return pr_de_GetLAEmployee(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Use this overload to target a specific named connection string outside any transaction.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLAEmployee(ByRef return_value As System.Nullable(Of Int32), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        ' Nothing for the transaction makes the full overload call ExecuteDataSet without one and
        ' close the connection in its Finally block.
        Return pr_de_GetLAEmployee(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Use this overload to enlist the call in a caller-owned transaction; the connection name
    ''' falls back to the configured default.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLAEmployee(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetLAEmployee(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload that does the work. The order is: pick the database, add parameters in the
    ''' procedure's order, execute, then read the output values. return_value and [error] are only
    ''' written after a successful execution. If an exception escapes, both keep whatever the caller
    ''' passed in.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLAEmployee(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database
        ' An empty string is treated like Nothing. For example, "" or Nothing both resolve
        ' ConfigManager.ConnectionStringName, while "Reports" would be looked up as its own named
        ' connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text must match the stored procedure's name in the database exactly, because it
        ' becomes the command text of a stored-procedure command.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_de_GetLAEmployee")
        ' A ReturnValue parameter carries the procedure's RETURN status back. Whatever
        ' return_value holds on entry is only what gets attached before execution; the value
        ' reported to the caller is read back afterwards.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' @error is InputOutput, so the caller's current [error] text is sent in and the procedure
        ' may replace it.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Size can only be set after AddParameter has created @error, since the lookup by name
        ' needs the parameter to exist. The 4000 limit bounds how much error text the parameter
        ' carries.
        cmd.Parameters("@error").Size = 4000
        ' An unset Nullable is sent as DBNull.Value, so the procedure sees SQL NULL for @debug
        ' rather than False.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is applied to each command from configuration rather than left at the
            ' provider default.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            ' Without a transaction, Enterprise Library's ExecuteDataSet obtains its own
            ' connection. With one, it runs on the transaction's connection so the call joins the
            ' caller's unit of work.
            If transaction Is Nothing Then ' No Transaction
                ds = db.ExecuteDataSet(cmd)
            Else ' Execute in a Transaction
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' If the procedure yields DBNull for the status, return_value keeps the value the
            ' caller passed in. Callers cannot tell "no status" from an unchanged input.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' Same rule for @error. For example, if the caller passed "" and the procedure leaves
            ' @error NULL, [error] stays "". If the procedure sets it to a message, [error]
            ' receives that message.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given and it is still open. A
            ' transaction's connection must stay open for later commands and the commit or
            ' rollback, so it is never closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region " pr_de_GetLALoanScheme "

    ''' <summary>
    ''' Same calling pattern as the other wrappers, with an optional working date; a date without a
    ''' value is sent as NULL.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLALoanScheme(ByRef return_value As System.Nullable(Of Int32), _
            workingdate As System.Nullable(Of DateTime), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and no connection name, so the default configured database
        ' is used.
        Return pr_de_GetLALoanScheme(Nothing, return_value, workingdate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs on the named connection string, outside any transaction.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLALoanScheme(ByRef return_value As System.Nullable(Of Int32), _
            workingdate As System.Nullable(Of DateTime), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_de_GetLALoanScheme(Nothing, return_value, workingdate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default configured connection.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLALoanScheme(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            workingdate As System.Nullable(Of DateTime), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetLALoanScheme(transaction, return_value, workingdate, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_de_GetLALoanScheme(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            workingdate As System.Nullable(Of DateTime), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database
        ' A null or empty name selects the configured default. Any other value must name a
        ' connection string the Enterprise Library configuration can resolve, or CreateDatabase
        ' fails before a command exists.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_de_GetLALoanScheme")
        ' The status parameter comes first; only @RETURN_VALUE and @error are read back after
        ' execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A workingdate with a value is sent as a DateTime. Nothing becomes DBNull.Value, so the
        ' procedure receives SQL NULL for @WorkingDate.
        If workingdate.HasValue Then
            db.AddParameter(cmd, "@WorkingDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, workingdate)
        Else
            db.AddParameter(cmd, "@WorkingDate", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The @error text size is set right after the parameter is created, matching every other
        ' wrapper here.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set inside the Try so that a failing configuration read still passes
            ' through the Finally block.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            ' The transaction argument alone decides both how the command executes and whether the
            ' Finally block closes the connection.
            If transaction Is Nothing Then ' No Transaction
                ds = db.ExecuteDataSet(cmd)
            Else ' Execute in a Transaction
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Read after ExecuteDataSet has consumed the results, which is when output and return
            ' parameters hold their final values.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Leaves a transaction's connection open; otherwise closes the command's connection if
            ' it reports Open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region " pr_de_GetLASavingAccountNumber "

    Public Overloads Shared Function pr_de_GetLASavingAccountNumber(ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            successflag As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' No transaction and no connection name: default database, own connection.
        Return pr_de_GetLASavingAccountNumber(Nothing, return_value, modeofaccount, successflag, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLASavingAccountNumber(ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            successflag As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_de_GetLASavingAccountNumber(Nothing, return_value, modeofaccount, successflag, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLASavingAccountNumber(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            successflag As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetLASavingAccountNumber(transaction, return_value, modeofaccount, successflag, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for the saving-account-number query. The two nullable integers are mapped
    ''' independently, so any combination of set and unset filters reaches the procedure.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLASavingAccountNumber(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            successflag As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is built first because every AddParameter call below attaches to it.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_de_GetLASavingAccountNumber")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' For example, modeofaccount = 2 is sent as Int32 2, while Nothing is sent as
        ' DBNull.Value.
        If modeofaccount.HasValue Then
            db.AddParameter(cmd, "@ModeOfAccount", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, modeofaccount)
        Else
            db.AddParameter(cmd, "@ModeOfAccount", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' successflag follows the same rule: zero is a real value and is sent as 0, not as NULL.
        If successflag.HasValue Then
            db.AddParameter(cmd, "@SuccessFlag", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, successflag)
        Else
            db.AddParameter(cmd, "@SuccessFlag", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The 4000 size is applied to @error only; the integer and boolean parameters need no
        ' size.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Timeout from configuration, as in every full overload in this file.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then ' No Transaction
                ds = db.ExecuteDataSet(cmd)
            Else ' Execute in a Transaction
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A DBNull status leaves return_value as it was on entry.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' The @error value is copied back only when the procedure leaves it non-null.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Close only when this call opened its own connection path, meaning no transaction was
            ' supplied.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region " pr_de_GetLASubsidySavingAccountNumber "

    Public Overloads Shared Function pr_de_GetLASubsidySavingAccountNumber(ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Defaults: no transaction, configured connection name.
        Return pr_de_GetLASubsidySavingAccountNumber(Nothing, return_value, modeofaccount, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLASubsidySavingAccountNumber(ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_de_GetLASubsidySavingAccountNumber(Nothing, return_value, modeofaccount, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetLASubsidySavingAccountNumber(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetLASubsidySavingAccountNumber(transaction, return_value, modeofaccount, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_de_GetLASubsidySavingAccountNumber(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            modeofaccount As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database
        ' Null or empty selects ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_de_GetLASubsidySavingAccountNumber")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' An unset modeofaccount is sent as NULL rather than omitted, so the parameter is always
        ' present on the command.
        If modeofaccount.HasValue Then
            db.AddParameter(cmd, "@ModeOfAccount", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, modeofaccount)
        Else
            db.AddParameter(cmd, "@ModeOfAccount", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Set after creation; looking up "@error" before AddParameter would fail because no such
        ' parameter exists yet.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            ' Picks the non-transactional ExecuteDataSet when no transaction is passed, and the
            ' transactional one otherwise.
            If transaction Is Nothing Then ' No Transaction
                ds = db.ExecuteDataSet(cmd)
            Else ' Execute in a Transaction
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The status is read only after execution, and kept unchanged when DBNull.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Transaction connections stay open for the caller to commit or roll back.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region " pr_de_GetSavingAccount "

    ''' <summary>
    ''' Query filtered by an optional account head id and an optional account status code string.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSavingAccount(ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Defaults: no transaction, configured connection.
        Return pr_de_GetSavingAccount(Nothing, return_value, accountheadid, accountstatuscode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSavingAccount(ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_de_GetSavingAccount(Nothing, return_value, accountheadid, accountstatuscode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSavingAccount(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetSavingAccount(transaction, return_value, accountheadid, accountstatuscode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload. Alongside the nullable integer, it maps a reference-type string, where
    ''' Nothing rather than HasValue signals absence.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSavingAccount(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_de_GetSavingAccount")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' accountheadid with no value is sent as NULL; any value, including 0, is sent as that
        ' integer.
        If accountheadid.HasValue Then
            db.AddParameter(cmd, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(cmd, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Only Nothing becomes DBNull. An empty string "" is not null, so it is sent as an empty
        ' string and the procedure sees '' rather than NULL.
        If accountstatuscode IsNot Nothing Then
            db.AddParameter(cmd, "@AccountStatusCode", DbType.AnsiString, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountstatuscode)
        Else
            db.AddParameter(cmd, "@AccountStatusCode", DbType.AnsiString, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after both branches so it applies whichever value was attached. Status
        ' codes are carried as AnsiString up to 1000 characters.
        cmd.Parameters("@AccountStatusCode").Size = 1000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' @error is sized at 4000, independently of @AccountStatusCode's 1000.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Timeout from ConfigManager before execution.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then ' No Transaction
                ds = db.ExecuteDataSet(cmd)
            Else ' Execute in a Transaction
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A non-null status overwrites return_value; DBNull leaves it unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied and it is still open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region " pr_de_GetScheme "

    ''' <summary>
    ''' Query filtered by an optional account head id.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetScheme(ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Defaults: no transaction, configured connection.
        Return pr_de_GetScheme(Nothing, return_value, accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetScheme(ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_de_GetScheme(Nothing, return_value, accountheadid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction, default connection.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetScheme(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetScheme(transaction, return_value, accountheadid, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_de_GetScheme(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Database
        ' Null or empty selects the configured default connection string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_de_GetScheme")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' For example, accountheadid = 15 is sent as 15, and Nothing is sent as DBNull.Value.
        If accountheadid.HasValue Then
            db.AddParameter(cmd, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, accountheadid)
        Else
            db.AddParameter(cmd, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Timeout from configuration, applied inside the Try.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As System.Data.DataSet
            If transaction Is Nothing Then ' No Transaction
                ds = db.ExecuteDataSet(cmd)
            Else ' Execute in a Transaction
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet returns.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open; otherwise an open connection is
            ' closed.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

#End Region


#Region " pr_de_GetSecurityDeposit "

    ''' <summary>
    ''' Entry points for the security-deposit query, with the same account head id and status code
    ''' arguments as the saving-account query.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSecurityDeposit(ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and a Nothing connection name, so the configured default
        ' database is selected.
        Return pr_de_GetSecurityDeposit(Nothing, return_value, accountheadid, accountstatuscode, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the given connection name.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSecurityDeposit(ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_de_GetSecurityDeposit(Nothing, return_value, accountheadid, accountstatuscode, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards inside the caller's transaction, with Nothing for the connection name so the
    ''' configured default is used.
    ''' </summary>
    Public Overloads Shared Function pr_de_GetSecurityDeposit(ByVal transaction As DbTransaction, _
            ByRef return_value As System.Nullable(Of Int32), _
            accountheadid As System.Nullable(Of Integer), _
            accountstatuscode As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_de_GetSecurityDeposit(transaction, return_value, accountheadid, accountstatuscode, [error], debug, Nothing)
    End Function

#End Region

End Class
