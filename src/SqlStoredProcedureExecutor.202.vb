' Wraps several share-reporting stored procedures as shared functions, each returning the
' procedure's result sets as a DataSet. For each procedure, the shorter overloads pass Nothing for
' the transaction, the connection string name or both, and forward to the overload that takes
' both, which does all the work. That overload gets a Database from the named connection string or
' the configured default. It adds the return-value, input, @error and @debug parameters, runs the
' command inside the caller's transaction when one is given, and copies the return value and
' @error text back through ByRef arguments. Nothing is kept between calls; only the ConfigManager
' settings for the default connection name and the command timeout are read each time.
#Region "Namespaces"

Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Runs the balance-register procedure with no outer transaction, on the database named by
    ''' connectionStringName or on the configured default when that name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_sh_GetShareBalanceRegister(ByRef return_value As Nullable(Of Integer), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        ' return_value and [error] are passed ByRef straight through, so whatever the full
        ' overload writes into them reaches this caller's variables.
        Return SqlStoredProcedureExecutor.pr_sh_GetShareBalanceRegister(Nothing, return_value, p_frommemberno, p_tomemberno, p_asondate, [error], _
          debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs within the caller's transaction. Because Nothing is passed for the name, the Database
    ''' is built from the configured default, while the command itself runs on the transaction's
    ''' connection.
    ''' </summary>
    Public Shared Function pr_sh_GetShareBalanceRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareBalanceRegister(transaction, return_value, p_frommemberno, p_tomemberno, p_asondate, [error], _
          debug, Nothing)
    End Function

    ''' <summary>
    ''' Full balance-register overload that the two shorter ones forward to: it builds, runs and
    ''' reads back the command in that order, because output values exist only after execution.
    ''' </summary>
    Public Shared Function pr_sh_GetShareBalanceRegister(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Both Nothing and an empty name take the default branch, so a caller cannot pick a
        ' database by passing a blank name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is fixed here, and every parameter name added below must match a
        ' parameter the procedure declares.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareBalanceRegister")
        ' With direction ReturnValue, the incoming return_value is not used as input; this slot
        ' only receives the procedure's integer RETURN result, which is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value is sent as DBNull.Value, so the procedure sees SQL NULL for the
        ' lower member bound. The bounds are not checked against each other here, so a from-number
        ' above the to-number is passed on as given.
        If (p_frommemberno IsNot Nothing) Then
            db.AddParameter(cmd, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_frommemberno)
        Else
            db.AddParameter(cmd, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_tomemberno IsNot Nothing) Then
            db.AddParameter(cmd, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tomemberno)
        Else
            db.AddParameter(cmd, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The as-on date follows the same rule as the member bounds: a Nothing date reaches the
        ' procedure as SQL NULL rather than as a default DateTime.
        If (p_asondate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current [error] text goes in and the procedure's
        ' text can come back out through the same parameter.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This AddParameter overload takes no size, so the size is set afterwards on the parameter
        ' looked up by name. A variable-length output string needs a size to carry text back, and
        ' 4000 caps how much of the procedure's message the caller can receive.
        cmd.Parameters("@error").Size = 4000

        ' Nothing for debug becomes SQL NULL, not False, so the procedure's own handling of a NULL
        ' flag applies.
        If (debug IsNot Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on each call and applies only to this
            ' command.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction, the Database manages its own connection for the call. With
            ' one, the command runs on the transaction's connection, so its work commits or rolls
            ' back together with the caller's other statements.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            ' If the returned value is DBNull, return_value keeps what it held before the call;
            ' for example, a variable set to 5 beforehand is still 5 afterwards.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' The same keep-unless-NULL rule applies to the error text: a NULL @error leaves the
            ' caller's earlier string in place instead of clearing it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), [String])
            End If

            Return returnValue
        Catch ex As Exception
            ' When ExecuteDataSet throws, neither ByRef output is updated, because both
            ' assignments come after it, and the exception reaches the caller.
            Throw ex
        Finally
            ' Closing is skipped when a transaction was supplied, because that connection belongs
            ' to the caller and must stay open for later statements and the commit. Otherwise, any
            ' connection still open on the command is closed here, whether the call succeeded or
            ' threw.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Certificate query on the configured default database with no transaction. The date range,
    ''' member range and financial-year id are each optional.
    ''' </summary>
    Public Shared Function pr_sh_GetShareCertificate(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareCertificate(Nothing, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, _
          p_financialyearid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload but on the database named by connectionStringName; Nothing or
    ''' an empty name still falls back to the default.
    ''' </summary>
    Public Shared Function pr_sh_GetShareCertificate(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareCertificate(Nothing, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, _
          p_financialyearid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, with the Database taken from the configured default
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_sh_GetShareCertificate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareCertificate(transaction, return_value, p_fromdate, p_todate, p_frommemberno, p_tomemberno, _
          p_financialyearid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full certificate overload, following the same steps as the balance-register one but with
    ''' five nullable filters, each sent as SQL NULL when it has no value.
    ''' </summary>
    Public Shared Function pr_sh_GetShareCertificate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_frommemberno As Nullable(Of Integer), ByVal p_tomemberno As Nullable(Of Integer), ByVal p_financialyearid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareCertificate")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each filter is checked on its own. For example, supplying only p_fromdate and
        ' p_financialyearid sends those two values and NULL for @p_toDate, @p_fromMemberNo and
        ' @p_toMemberNo.
        If (p_fromdate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_todate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_frommemberno IsNot Nothing) Then
            db.AddParameter(cmd, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_frommemberno)
        Else
            db.AddParameter(cmd, "@p_fromMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_tomemberno IsNot Nothing) Then
            db.AddParameter(cmd, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tomemberno)
        Else
            db.AddParameter(cmd, "@p_toMemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The financial-year id is sent as Int32 like the member bounds. What a NULL year selects
        ' is up to the procedure.
        If (p_financialyearid IsNot Nothing) Then
            db.AddParameter(cmd, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(cmd, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set on this call's new command, so it does not depend on any earlier call
        ' having set it.
        cmd.Parameters("@error").Size = 4000

        If (debug IsNot Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Choosing the transaction overload of ExecuteDataSet is what ties this query to the
            ' caller's unit of work.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' Any error text the procedure writes is handed back even though the call returned
            ' normally, so callers need to inspect [error] as well as catching exceptions.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), [String])
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for non-transactional calls, mirroring the branch
            ' taken at execution.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Day-book query on the configured default database with no transaction. Both ends of the date
    ''' range are optional.
    ''' </summary>
    Public Shared Function pr_sh_GetShareDayBook(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareDayBook(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Like the previous overload, but on the database named by connectionStringName when it is
    ''' neither Nothing nor empty.
    ''' </summary>
    Public Shared Function pr_sh_GetShareDayBook(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareDayBook(Nothing, return_value, p_fromdate, p_todate, [error], debug, _
          connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and uses the configured default connection name for the
    ''' Database.
    ''' </summary>
    Public Shared Function pr_sh_GetShareDayBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareDayBook(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetShareDayBook(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareDayBook")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing date bound is sent as SQL NULL. For example, passing only p_todate sends NULL
        ' for @p_fromDate and the given date for @p_toDate.
        If (p_fromdate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_todate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The error parameter is set up the same way as in the other procedures, as InputOutput
        ' text capped by the 4000 size set next.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If (debug IsNot Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction, the Database manages the connection; with one, execution uses
            ' the transaction's connection.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            ' return_value changes only when the procedure's result is not DBNull.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), [String])
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open; only a connection used without a
            ' transaction is closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Register query with an optional date range, on the configured default database and without a
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterI(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterI(Nothing, return_value, p_fromdate, p_todate, [error], debug, _
          Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload, with an explicit connection string name; a blank name still
    ''' means the configured default.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterI(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterI(Nothing, return_value, p_fromdate, p_todate, [error], debug, _
          connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction; the Database comes from the configured default name.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterI(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterI(transaction, return_value, p_fromdate, p_todate, [error], debug, _
          Nothing)
    End Function

    ''' <summary>
    ''' Full overload for this register query. It has the same parameter shape as the day-book one,
    ''' differing only in the procedure it runs.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterI(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareRegisterI")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The date bounds are passed without validation, so an inverted range such as a from-date
        ' after the to-date reaches the procedure unchanged.
        If (p_fromdate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If (p_todate IsNot Nothing) Then
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Whatever text the caller holds in [error] is sent as the parameter's input value before
        ' execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If (debug IsNot Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The command timeout is applied inside the Try, so a failure there still runs the
            ' Finally cleanup.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has finished, because parameter
            ' results are not available before then.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), [String])
            End If

            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Same cleanup rule as the other procedures: close only when no transaction was given
            ' and the connection is still open.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Alphabetical register query that takes no filters; only the return value, error text and
    ''' debug flag travel with it.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterJAlphabetically(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJAlphabetically(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the database named by connectionStringName when it is given, otherwise the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterJAlphabetically(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJAlphabetically(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction against the default-named Database.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterJAlphabetically(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJAlphabetically(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_sh_GetShareRegisterJAlphabetically(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareRegisterJAlphabetically")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' @error is the first parameter after the return value here, since there are no input
        ' filters; parameters are matched by name, not by position.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000

        If (debug IsNot Nothing) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' With no transaction, the Database opens the connection for the call; with one, the
            ' caller's open connection is used.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), [String])
            End If

            ' The DataSet holds whatever result sets the procedure produced, returned as given
            ' without reshaping.
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The finally block guards against a Nothing connection before checking its state, so
            ' it does not throw when no connection was attached.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Branch-filtered register query on the default database with no transaction; Nothing for
    ''' p_branch is passed on for the full overload to send as it chooses.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterJBranch(ByRef return_value As Nullable(Of Integer), ByVal p_branch As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJBranch(Nothing, return_value, p_branch, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Like the previous overload, but the database is chosen by connectionStringName, with the
    ''' same fallback for a blank name.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterJBranch(ByRef return_value As Nullable(Of Integer), ByVal p_branch As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), _
      ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJBranch(Nothing, return_value, p_branch, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and forwards Nothing as the connection string name, so
    ''' the configured default name is used.
    ''' </summary>
    Public Shared Function pr_sh_GetShareRegisterJBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_branch As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_sh_GetShareRegisterJBranch(transaction, return_value, p_branch, [error], debug, Nothing)
    End Function

End Class
