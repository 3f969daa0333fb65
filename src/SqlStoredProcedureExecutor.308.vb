' Runs a set of reporting stored procedures and returns each one's result sets as a DataSet. For
' each procedure, the shorter overloads fill in Nothing for the transaction, the connection string
' name, or both, and then delegate to the full overload. The full overload picks a database from a
' named connection string or the configured default. It adds a parameter for every procedure
' argument, sending SQL NULL for missing values, and runs the command either on its own connection
' or inside the caller's transaction. After a successful run, it copies the procedure's return
' code and @error text back into the caller's ByRef arguments.
Imports System.Data.Common

Imports AdDataAccessComponent

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_dailyBalancingJournal"


    ''' <summary>
    ''' Runs outside any transaction, so the full overload opens and closes its own connection
    ''' against the database named by connectionStringName.
    ''' </summary>
    Public Shared Function pr_x_r_dailyBalancingJournal(ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet



        ' return_value and [error] are passed on ByRef, so whatever the full overload writes into
        ' them reaches this method's caller.
        Dim ds As DataSet = pr_x_r_dailyBalancingJournal(Nothing, return_value, p_asondate, [error], debug, connectionStringName)

        Return ds

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and passes Nothing as the connection name, which the
    ''' full overload replaces with the configured default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_dailyBalancingJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet



        Dim ds As DataSet = pr_x_r_dailyBalancingJournal(transaction, return_value, p_asondate, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Builds, runs and reads back the procedure call. The ByRef outputs are updated only after the
    ''' command finishes without throwing, so on failure the caller keeps the values it passed in.
    ''' </summary>
    Public Shared Function pr_x_r_dailyBalancingJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database


        ' Nothing and an empty string are treated alike: both select
        ' ConfigManager.ConnectionStringName, so every overload that passes Nothing ends up on
        ' this branch.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = CType(DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        Else

            db = CType(DatabaseFactory.CreateDatabase(connectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        End If

        

        'Set the Command and CommandType to Stored Procedure
        Dim DbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_dailyBalancingJournal")


        ' The value supplied for a ReturnValue-direction parameter is not sent to the procedure;
        ' this slot exists only so the integer the procedure returns can be read after execution.
        db.AddParameter(DbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' A date without a value is sent as DBNull, so the procedure sees SQL NULL. Reading
        ' p_asondate.Value without this check would throw when the argument is Nothing.
        If (p_asondate.HasValue) Then

            db.AddParameter(DbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)

        Else

            db.AddParameter(DbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' @error goes in carrying the caller's current text and comes back with whatever the
        ' procedure leaves in it.
        db.AddParameter(DbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set after AddParameter by looking the parameter up by name, so this string must
        ' match the name used when adding it. The 4000 limit bounds the text carried in both
        ' directions.
        DbCommand.Parameters("@error").Size = 4000

        
        ' debug follows the same pattern as the date: Nothing is sent as SQL NULL, and True or
        ' False is sent as a bit value.
        If (debug.HasValue) Then

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If



        Try

            'To set Command Timeout
            DbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            'Finally, execute the query.
            Dim ds As DataSet

            ' Without a transaction, ExecuteDataSet runs on a connection of its own. With one, the
            ' command joins the transaction's connection, so its work commits or rolls back with
            ' the caller's other statements.
            If transaction Is Nothing Then

                ds = db.ExecuteDataSet(DbCommand)

            Else

                ds = db.ExecuteDataSet(DbCommand, transaction)

            End If

            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@RETURN_VALUE")) Then

                ' The returned Object is converted into the Nullable(Of Integer). If the procedure
                ' leaves no return value (DBNull), the caller's original value stays; for example,
                ' 5 passed in remains 5.
                return_value = db.GetParameterValue(DbCommand, "@RETURN_VALUE")

            End If


            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@error")) Then

                ' The caller's [error] is replaced only by non-NULL text. For example, passing ""
                ' and getting NULL back leaves [error] as "".
                [error] = db.GetParameterValue(DbCommand, "@error")

            End If

            Return ds

        Catch ex As Exception

            ' Any failure in execution or read-back ends up here, before the ByRef outputs are
            ' assigned, and is passed on to the caller.
            Throw ex

        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso DbCommand.Connection IsNot Nothing AndAlso DbCommand.Connection.State = ConnectionState.Open Then

                ' The connection is closed only when this method owns it. Under a transaction the
                ' connection belongs to the caller and must stay open for the commit or rollback.
                DbCommand.Connection.Close()

            End If

        End Try

    End Function
#End Region


#Region "pr_x_r_dailyPosition"


    ''' <summary>
    ''' Uses neither a transaction nor a named connection: both are passed as Nothing, so the call
    ''' uses the default connection string and a connection of its own.
    ''' </summary>
    Public Shared Function pr_x_r_dailyPosition(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_getotherinfo As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dailyPosition(Nothing, return_value, p_date, p_accountheadids, p_orgelementid, p_getotherinfo, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Same as the overload above, but the database comes from the named connection string, or the
    ''' default when the name is empty.
    ''' </summary>
    Public Shared Function pr_x_r_dailyPosition(ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_getotherinfo As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim ds As DataSet = pr_x_r_dailyPosition(Nothing, return_value, p_date, p_accountheadids, p_orgelementid, p_getotherinfo, [error], debug, connectionStringName)

        Return ds

    End Function

    ''' <summary>
    ''' Joins the caller's transaction and uses the default connection string name for the database
    ''' lookup.
    ''' </summary>
    Public Shared Function pr_x_r_dailyPosition(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_getotherinfo As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dailyPosition(transaction, return_value, p_date, p_accountheadids, p_orgelementid, p_getotherinfo, [error], debug, Nothing)

        Return ds

    End Function

    Public Shared Function pr_x_r_dailyPosition(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_date As Nullable(Of DateTime), ByVal p_accountheadids As String, ByVal p_orgelementid As Nullable(Of Integer), ByVal p_getotherinfo As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database


        If String.IsNullOrEmpty(connectionStringName) Then

            db = CType(DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        Else

            db = CType(DatabaseFactory.CreateDatabase(connectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        End If

        

        'Set the Command and CommandType to Stored Procedure
        Dim DbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_dailyPosition")


        db.AddParameter(DbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If (p_date.HasValue) Then

            db.AddParameter(DbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)

        Else

            db.AddParameter(DbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' p_accountheadids is a plain String, so it is checked against Nothing rather than with
        ' HasValue. An empty string is sent as an empty value, not as SQL NULL.
        If (p_accountheadids IsNot Nothing) Then

            db.AddParameter(DbCommand, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadids)

        Else

            db.AddParameter(DbCommand, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If
        ' Runs after either branch, so the 500-character Size also applies when DBNull was sent.
        ' It bounds the length of the text carried by this parameter.
        DbCommand.Parameters("@p_accountHeadIds").Size = 500

        ' Nothing for p_orgelementid becomes SQL NULL; any integer, including 0, is sent as given.
        If (p_orgelementid.HasValue) Then

            db.AddParameter(DbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else

            db.AddParameter(DbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' p_getotherinfo is three-valued here: True, False, or SQL NULL when Nothing.
        If (p_getotherinfo.HasValue) Then

            db.AddParameter(DbCommand, "@p_getOtherInfo", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_getotherinfo)

        Else

            db.AddParameter(DbCommand, "@p_getOtherInfo", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' Same in/out handling and 4000-character Size as in the other procedures' @error
        ' parameters.
        db.AddParameter(DbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        DbCommand.Parameters("@error").Size = 4000

        
        If (debug.HasValue) Then

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If



        Try

            'To set Command Timeout
            DbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            'Finally, execute the query.
            Dim ds As DataSet

            ' The transaction choice here decides both which connection runs the query and, in
            ' Finally, whether this method closes it.
            If transaction Is Nothing Then

                ds = db.ExecuteDataSet(DbCommand)

            Else

                ds = db.ExecuteDataSet(DbCommand, transaction)

            End If

            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@RETURN_VALUE")) Then

                ' The return code is copied back only after ExecuteDataSet has returned, because
                ' output and return parameters are only filled once the command completes.
                return_value = db.GetParameterValue(DbCommand, "@RETURN_VALUE")

            End If


            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@error")) Then

                ' A NULL @error leaves the caller's text unchanged, so a caller that needs a fresh
                ' result should pass Nothing or "" in.
                [error] = db.GetParameterValue(DbCommand, "@error")

            End If

            Return ds

        Catch ex As Exception

            Throw ex

        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso DbCommand.Connection IsNot Nothing AndAlso DbCommand.Connection.State = ConnectionState.Open Then

                ' Under a transaction nothing is closed here; closing the connection is left to
                ' the caller.
                DbCommand.Connection.Close()

            End If

        End Try

    End Function
#End Region


#Region "pr_x_r_dailyTransactionJournal"


    ''' <summary>
    ''' Calls the full overload with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTransactionJournal(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_printportrait As Nullable(Of Boolean), ByVal p_source As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dailyTransactionJournal(Nothing, return_value, p_accountheadid, p_transactiondate, p_printportrait, p_source, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Picks the database by name but still runs on its own connection.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTransactionJournal(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_printportrait As Nullable(Of Boolean), ByVal p_source As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim ds As DataSet = pr_x_r_dailyTransactionJournal(Nothing, return_value, p_accountheadid, p_transactiondate, p_printportrait, p_source, [error], debug, connectionStringName)

        Return ds

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTransactionJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_printportrait As Nullable(Of Boolean), ByVal p_source As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dailyTransactionJournal(transaction, return_value, p_accountheadid, p_transactiondate, p_printportrait, p_source, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Sends an account head id, a transaction date, a portrait flag and a source number, each as
    ''' SQL NULL when Nothing.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTransactionJournal(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_printportrait As Nullable(Of Boolean), ByVal p_source As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database


        If String.IsNullOrEmpty(connectionStringName) Then

            db = CType(DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        Else

            db = CType(DatabaseFactory.CreateDatabase(connectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        End If

        

        'Set the Command and CommandType to Stored Procedure
        Dim DbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_dailyTransactionJournal")


        db.AddParameter(DbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' An integer id goes in as Int32, and Nothing is sent as DBNull rather than 0.
        If (p_accountheadid.HasValue) Then

            db.AddParameter(DbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)

        Else

            db.AddParameter(DbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' A missing date becomes SQL NULL, in the same way as the other nullable inputs.
        If (p_transactiondate.HasValue) Then

            db.AddParameter(DbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)

        Else

            db.AddParameter(DbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' True or False is sent as a bit value; Nothing is sent as NULL.
        If (p_printportrait.HasValue) Then

            db.AddParameter(DbCommand, "@p_printPortrait", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_printportrait)

        Else

            db.AddParameter(DbCommand, "@p_printPortrait", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' The parameter name "@p_Source" differs in case from the argument name; the name string
        ' here is what the command sends.
        If (p_source.HasValue) Then

            db.AddParameter(DbCommand, "@p_Source", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_source)

        Else

            db.AddParameter(DbCommand, "@p_Source", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        ' The caller's [error] is passed in as the starting value of the in/out parameter.
        db.AddParameter(DbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The name lookup must match the AddParameter call above; otherwise the parameter is not
        ' found when Size is set.
        DbCommand.Parameters("@error").Size = 4000

        
        If (debug.HasValue) Then

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If



        Try

            'To set Command Timeout
            DbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            'Finally, execute the query.
            Dim ds As DataSet

            ' Without a transaction the command gets a connection from the database object; with
            ' one it uses the transaction's connection.
            If transaction Is Nothing Then

                ds = db.ExecuteDataSet(DbCommand)

            Else

                ds = db.ExecuteDataSet(DbCommand, transaction)

            End If

            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@RETURN_VALUE")) Then

                ' The integer returned by the procedure overwrites the caller's return_value only
                ' when it is not DBNull.
                return_value = db.GetParameterValue(DbCommand, "@RETURN_VALUE")

            End If


            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@error")) Then

                ' Text left in @error by the procedure is handed back through the ByRef argument.
                [error] = db.GetParameterValue(DbCommand, "@error")

            End If

            Return ds

        Catch ex As Exception

            Throw ex

        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso DbCommand.Connection IsNot Nothing AndAlso DbCommand.Connection.State = ConnectionState.Open Then

                ' Reached on success and on failure alike, so a connection this method opened is
                ' not left open after an exception.
                DbCommand.Connection.Close()

            End If

        End Try

    End Function
#End Region


#Region "pr_x_r_dailyTrialBalance"


    ''' <summary>
    ''' Has neither a transaction nor a connection name; it delegates with both set to Nothing.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTrialBalance(ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dailyTrialBalance(Nothing, return_value, p_asondate, p_orgelementid, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Uses a named connection string, or the default when the name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTrialBalance(ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim ds As DataSet = pr_x_r_dailyTrialBalance(Nothing, return_value, p_asondate, p_orgelementid, [error], debug, connectionStringName)

        Return ds

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction and passes Nothing so the default connection string
    ''' name is used.
    ''' </summary>
    Public Shared Function pr_x_r_dailyTrialBalance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dailyTrialBalance(transaction, return_value, p_asondate, p_orgelementid, [error], debug, Nothing)

        Return ds

    End Function

    Public Shared Function pr_x_r_dailyTrialBalance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_asondate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database


        If String.IsNullOrEmpty(connectionStringName) Then

            db = CType(DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        Else

            db = CType(DatabaseFactory.CreateDatabase(connectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        End If

        

        'Set the Command and CommandType to Stored Procedure
        Dim DbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_dailyTrialBalance")


        db.AddParameter(DbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' A missing as-on date is sent as SQL NULL rather than read through .Value, which would
        ' throw.
        If (p_asondate.HasValue) Then

            db.AddParameter(DbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)

        Else

            db.AddParameter(DbCommand, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If


        ' An org element id of Nothing becomes SQL NULL, and 0 is sent as 0.
        If (p_orgelementid.HasValue) Then

            db.AddParameter(DbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else

            db.AddParameter(DbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If

        db.AddParameter(DbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sets the 4000-character bound on @error both for the text sent in and for the text read
        ' back.
        DbCommand.Parameters("@error").Size = 4000

        
        If (debug.HasValue) Then

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If



        Try

            'To set Command Timeout
            DbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            'Finally, execute the query.
            Dim ds As DataSet

            ' The DataSet comes from the same call in both branches; only the connection it runs
            ' on differs.
            If transaction Is Nothing Then

                ds = db.ExecuteDataSet(DbCommand)

            Else

                ds = db.ExecuteDataSet(DbCommand, transaction)

            End If

            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@RETURN_VALUE")) Then

                ' If the procedure leaves no return value, the caller's return_value keeps what it
                ' held before the call.
                return_value = db.GetParameterValue(DbCommand, "@RETURN_VALUE")

            End If


            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@error")) Then

                [error] = db.GetParameterValue(DbCommand, "@error")

            End If

            Return ds

        Catch ex As Exception

            Throw ex

        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso DbCommand.Connection IsNot Nothing AndAlso DbCommand.Connection.State = ConnectionState.Open Then

                ' A caller's transaction keeps its connection open here; only a connection this
                ' method obtained is closed.
                DbCommand.Connection.Close()

            End If

        End Try

    End Function
#End Region


#Region "pr_x_r_dayEndBalance"


    Public Shared Function pr_x_r_dayEndBalance(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dayEndBalance(Nothing, return_value, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Same call as the overload above, but against the named connection string.
    ''' </summary>
    Public Shared Function pr_x_r_dayEndBalance(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim ds As DataSet = pr_x_r_dayEndBalance(Nothing, return_value, [error], debug, connectionStringName)

        Return ds

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_dayEndBalance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Dim ds As DataSet = pr_x_r_dayEndBalance(transaction, return_value, [error], debug, Nothing)

        Return ds

    End Function

    Public Shared Function pr_x_r_dayEndBalance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database


        If String.IsNullOrEmpty(connectionStringName) Then

            db = CType(DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        Else

            db = CType(DatabaseFactory.CreateDatabase(connectionStringName), Microsoft.Practices.EnterpriseLibrary.Data.Database)

        End If

        

        'Set the Command and CommandType to Stored Procedure
        Dim DbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_dayEndBalance")


        ' The return slot is added first, but it is read only after execution.
        db.AddParameter(DbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' @error still carries the caller's text in and the procedure's text out, bounded at 4000
        ' characters.
        db.AddParameter(DbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        DbCommand.Parameters("@error").Size = 4000

        
        ' debug of Nothing is sent as SQL NULL.
        If (debug.HasValue) Then

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(DbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)

        End If



        Try

            'To set Command Timeout
            DbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            'Finally, execute the query.
            Dim ds As DataSet

            ' The caller's transaction, when given, decides which connection runs the command.
            If transaction Is Nothing Then

                ds = db.ExecuteDataSet(DbCommand)

            Else

                ds = db.ExecuteDataSet(DbCommand, transaction)

            End If

            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@RETURN_VALUE")) Then

                ' The return code is copied back only when the procedure supplied one.
                return_value = db.GetParameterValue(DbCommand, "@RETURN_VALUE")

            End If


            ' Capture the return values
            If Not IsDBNull(db.GetParameterValue(DbCommand, "@error")) Then

                ' Non-NULL @error text replaces the caller's [error]; NULL leaves it unchanged.
                [error] = db.GetParameterValue(DbCommand, "@error")

            End If

            Return ds

        Catch ex As Exception

            Throw ex

        Finally
            'Close the connection if exists
            If transaction Is Nothing AndAlso DbCommand.Connection IsNot Nothing AndAlso DbCommand.Connection.State = ConnectionState.Open Then

                ' Closes the connection only when no transaction was given and the command's
                ' connection is still open.
                DbCommand.Connection.Close()

            End If

        End Try

    End Function
#End Region


#Region "pr_x_r_dayEndLog"


    ''' <summary>
    ''' Takes no filter arguments and delegates with Nothing for both the transaction and the
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_dayEndLog(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' The ByRef return_value and [error] pass through, so the caller sees the values written
        ' by the overload this call resolves to.
        Dim ds As DataSet = pr_x_r_dayEndLog(Nothing, return_value, [error], debug, Nothing)

        Return ds

    End Function

    ''' <summary>
    ''' Passes the caller's connection string name through and uses no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_dayEndLog(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim ds As DataSet = pr_x_r_dayEndLog(Nothing, return_value, [error], debug, connectionStringName)

        Return ds

    End Function

    ''' <summary>
    ''' Passes the caller's transaction through and uses Nothing as the connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_dayEndLog(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' This resolves to the five-argument overload that takes a transaction and a connection
        ' string name.
        Dim ds As DataSet = pr_x_r_dayEndLog(transaction, return_value, [error], debug, Nothing)

        Return ds

    End Function

#End Region

End Class
