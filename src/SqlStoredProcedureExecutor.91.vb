' Wraps stored procedures in shared functions. Each full overload builds a stored-procedure
' command through Enterprise Library, binds the caller's arguments as parameters and runs the
' command into a DataSet. It then copies the return code and any output parameters back into ByRef
' arguments. Most procedures also get shorter overloads that pass Nothing for the transaction, the
' connection string name or both, and forward to the overload that takes both. The full overloads
' follow one order: pick the database, add parameters, set the timeout, execute inside or outside
' the caller's transaction, read the outputs back, then close a connection the call owns. No state
' is kept between calls, and the default connection string name and timeout are read from
' ConfigManager on every call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_g_getTodo with a user id and three Boolean filters and returns its result sets as a
    ''' DataSet. Only this full overload exists for this procedure, so callers always pass a
    ''' transaction (or Nothing) and a connection string name (or Nothing). The procedure's return
    ''' code comes back through return_value.
    ''' </summary>
    Public Shared Function pr_g_getTodo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_isunread As Nullable(Of Boolean), ByVal p_isread As Nullable(Of Boolean), ByVal p_isarchive As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Nothing and "" both select the default connection string name from ConfigManager. Any
        ' other value is used as a named connection string as given, so a misspelled name fails
        ' here, before any parameter is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are added below in the procedure's declared order, each with an explicit name
        ' and DbType.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_getTodo")
        ' For a ReturnValue parameter ADO.NET ignores the value sent in. Passing return_value here
        ' only reserves the slot that is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each Nullable argument with no value is sent as DBNull, so the procedure sees SQL NULL.
        ' For example, p_userid = Nothing sends @p_userId as NULL, while p_userid = 5 sends 5.
        If p_userid.HasValue Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_isunread.HasValue Then
            db.AddParameter(dbCommand, "@p_isUnRead", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isunread)
        Else
            db.AddParameter(dbCommand, "@p_isUnRead", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_isread.HasValue Then
            db.AddParameter(dbCommand, "@p_isRead", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isread)
        Else
            db.AddParameter(dbCommand, "@p_isRead", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_isarchive.HasValue Then
            db.AddParameter(dbCommand, "@p_isArchive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isarchive)
        Else
            db.AddParameter(dbCommand, "@p_isArchive", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try

            ' The command timeout comes from ConfigManager on every call, so changing the
            ' configured value affects all of these wrappers alike.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction, Enterprise Library opens a connection for this call. With a
            ' transaction, the command runs on that transaction's connection, so it sees the
            ' transaction's uncommitted work and becomes part of its commit or rollback.
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has finished consuming the results.
            ' return_value is overwritten only when the procedure supplied a non-null value. For
            ' example, a procedure ending in RETURN 0 leaves return_value = 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            Return dataSetValue
        Catch ex As Exception

            Throw ex
        Finally
            ' The connection is closed only when this call owns it. With a caller's transaction,
            ' the connection must stay open because the caller still has to commit or roll back on
            ' it.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Forwards with no transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_getYearsMonthsDays(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef p_out_days As Nullable(Of Integer), ByRef p_out_months As Nullable(Of Integer), ByRef p_out_years As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_getYearsMonthsDays(Nothing, return_value, p_fromdate, p_todate, p_out_days, p_out_months, p_out_years, debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction but the given connection string name.
    ''' </summary>
    Public Shared Function pr_g_getYearsMonthsDays(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef p_out_days As Nullable(Of Integer), ByRef p_out_months As Nullable(Of Integer), ByRef p_out_years As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_getYearsMonthsDays(Nothing, return_value, p_fromdate, p_todate, p_out_days, p_out_months, p_out_years, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards inside the given transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_getYearsMonthsDays(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef p_out_days As Nullable(Of Integer), ByRef p_out_months As Nullable(Of Integer), ByRef p_out_years As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_getYearsMonthsDays(transaction, return_value, p_fromdate, p_todate, p_out_days, p_out_months, p_out_years, debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs pr_g_getYearsMonthsDays with two optional dates. It returns the procedure's result sets
    ''' and writes the return code and the day, month and year outputs back through the ByRef
    ''' arguments.
    ''' </summary>
    Public Shared Function pr_g_getYearsMonthsDays(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef p_out_days As Nullable(Of Integer), ByRef p_out_months As Nullable(Of Integer), ByRef p_out_years As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_getYearsMonthsDays")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
            ' The three counters are InputOutput parameters, so whatever the caller's variables
            ' hold at call time is sent in as their starting values. They are not null-checked
            ' like the input parameters above.
            db.AddParameter(dbCommand, "@p_out_days", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_days)
            db.AddParameter(dbCommand, "@p_out_months", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_months)
            db.AddParameter(dbCommand, "@p_out_years", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_years)
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' Each counter is replaced only when the procedure left a non-null value. If the
            ' procedure leaves @p_out_days NULL, p_out_days keeps the value the caller passed in,
            ' so a stale value from an earlier call can survive.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_days")) Then
                p_out_days = CType(db.GetParameterValue(dbCommand, "@p_out_days"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_months")) Then
                p_out_months = CType(db.GetParameterValue(dbCommand, "@p_out_months"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_years")) Then
                p_out_years = CType(db.GetParameterValue(dbCommand, "@p_out_years"), Nullable(Of Integer))
            End If
            Return dataSetValue
        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Forwards with no transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_isProcessBlocked(ByRef return_value As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal p_excludeuserid As Nullable(Of Integer), ByRef p_out_result As Nullable(Of Boolean), ByVal debug As Nullable(Of Integer)) As DataSet
        Return pr_g_isProcessBlocked(Nothing, return_value, p_processid, p_excludeuserid, p_out_result, debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction but the given connection string name.
    ''' </summary>
    Public Shared Function pr_g_isProcessBlocked(ByRef return_value As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal p_excludeuserid As Nullable(Of Integer), ByRef p_out_result As Nullable(Of Boolean), ByVal debug As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        Return pr_g_isProcessBlocked(Nothing, return_value, p_processid, p_excludeuserid, p_out_result, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards inside the given transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_isProcessBlocked(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal p_excludeuserid As Nullable(Of Integer), ByRef p_out_result As Nullable(Of Boolean), ByVal debug As Nullable(Of Integer)) As DataSet
        Return pr_g_isProcessBlocked(transaction, return_value, p_processid, p_excludeuserid, p_out_result, debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs pr_g_isProcessBlocked for a process id and an optional user id. It returns the result
    ''' sets and writes the Boolean output and the return code back through the ByRef arguments.
    ''' </summary>
    Public Shared Function pr_g_isProcessBlocked(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal p_excludeuserid As Nullable(Of Integer), ByRef p_out_result As Nullable(Of Boolean), ByVal debug As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_isProcessBlocked")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_processid.HasValue Then
            db.AddParameter(dbCommand, "@p_processId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_processid)
        Else
            db.AddParameter(dbCommand, "@p_processId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_excludeuserid.HasValue Then
            db.AddParameter(dbCommand, "@p_excludeUserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_excludeuserid)
        Else
            db.AddParameter(dbCommand, "@p_excludeUserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
            ' @p_out_result is an InputOutput Boolean, so the caller's current p_out_result is
            ' sent in as the starting value.
            db.AddParameter(dbCommand, "@p_out_result", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_result)
        If debug.HasValue Then
            ' Here @debug is bound as Int32, matching the Integer parameter of this wrapper. This
            ' differs from the Boolean @debug of pr_g_getYearsMonthsDays and pr_g_rupeesInWords.
            db.AddParameter(dbCommand, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' p_out_result changes only when the procedure set a non-null value. Otherwise the
            ' caller's value is left as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_result")) Then
                p_out_result = CType(db.GetParameterValue(dbCommand, "@p_out_result"), Nullable(Of Boolean))
            End If
            Return dataSetValue
        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Forwards with no transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_releaseProcess(ByRef return_value As Nullable(Of Integer), ByVal p_releasedby As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal debug As Nullable(Of Integer)) As DataSet
        Return pr_g_releaseProcess(Nothing, return_value, p_releasedby, p_processid, debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction but the given connection string name.
    ''' </summary>
    Public Shared Function pr_g_releaseProcess(ByRef return_value As Nullable(Of Integer), ByVal p_releasedby As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal debug As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        Return pr_g_releaseProcess(Nothing, return_value, p_releasedby, p_processid, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards inside the given transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_releaseProcess(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_releasedby As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal debug As Nullable(Of Integer)) As DataSet
        Return pr_g_releaseProcess(transaction, return_value, p_releasedby, p_processid, debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs pr_g_releaseProcess with the releasing user id and the process id. Apart from the
    ''' DataSet, only the return code comes back, because this procedure is bound with no output
    ''' parameters.
    ''' </summary>
    Public Shared Function pr_g_releaseProcess(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_releasedby As Nullable(Of Integer), ByVal p_processid As Nullable(Of Integer), ByVal debug As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_releaseProcess")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_releasedby.HasValue Then
            db.AddParameter(dbCommand, "@p_releasedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_releasedby)
        Else
            db.AddParameter(dbCommand, "@p_releasedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_processid.HasValue Then
            db.AddParameter(dbCommand, "@p_processId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_processid)
        Else
            db.AddParameter(dbCommand, "@p_processId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction, the procedure's work stands on its own. With a transaction,
            ' it is undone if the caller rolls back.
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            Return dataSetValue
        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Forwards with no transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_rupeesInWords(ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_finalresult As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_rupeesInWords(Nothing, return_value, p_rupeesindigits, p_out_finalresult, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction but the given connection string name.
    ''' </summary>
    Public Shared Function pr_g_rupeesInWords(ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_finalresult As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_rupeesInWords(Nothing, return_value, p_rupeesindigits, p_out_finalresult, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards inside the given transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_rupeesInWords(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_finalresult As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_rupeesInWords(transaction, return_value, p_rupeesindigits, p_out_finalresult, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs pr_g_rupeesInWords with a digit string. It writes the text result, an error text and
    ''' the return code back through the ByRef arguments.
    ''' </summary>
    Public Shared Function pr_g_rupeesInWords(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_finalresult As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_g_rupeesInWords")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Strings are tested with IsNot Nothing rather than HasValue. Only Nothing becomes SQL
        ' NULL; an empty string "" is sent as an empty varchar value.
        If p_rupeesindigits IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rupeesindigits)
        Else
            db.AddParameter(dbCommand, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The declared size of the input is fixed at 20 characters, regardless of how long
        ' p_rupeesindigits is.
        dbCommand.Parameters("@p_rupeesInDigits").Size = 20
            db.AddParameter(dbCommand, "@p_out_finalResult", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_finalresult)
        ' Variable-length output parameters need an explicit Size, or ADO.NET rejects the command.
        ' At 100, the result text that can come back is capped at 100 characters.
        dbCommand.Parameters("@p_out_finalResult").Size = 100
            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The error output is sized at 4000 characters, so longer error text from the procedure
        ' cannot fit in this parameter.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try

            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If (transaction Is Nothing) Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' p_out_finalresult and [error] are replaced only when non-null. If the procedure
            ' leaves @error NULL, the caller's [error] keeps its earlier content, so callers
            ' checking it for a failure should clear it before the call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_finalResult")) Then
                p_out_finalresult = CType(db.GetParameterValue(dbCommand, "@p_out_finalResult"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return dataSetValue
        Catch ex As Exception

            Throw ex
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Forwards with no transaction and the default connection string name. The digit string, the
    ''' output string and the error string flow through unchanged to the overload that takes both a
    ''' transaction and a connection string name.
    ''' </summary>
    Public Shared Function pr_g_toWordsCrores(ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_rupeesincrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsCrores(Nothing, return_value, p_rupeesindigits, p_out_rupeesincrores, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Forwards with no transaction but the given connection string name.
    ''' </summary>
    Public Shared Function pr_g_toWordsCrores(ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_rupeesincrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_toWordsCrores(Nothing, return_value, p_rupeesindigits, p_out_rupeesincrores, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards inside the given transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_g_toWordsCrores(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_rupeesindigits As String, ByRef p_out_rupeesincrores As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_toWordsCrores(transaction, return_value, p_rupeesindigits, p_out_rupeesincrores, [error], debug, Nothing)
    End Function

End Class
