' Each method in this part of the partial class runs one named stored procedure through the
' Enterprise Library Database abstraction and returns the procedure's result sets as a DataSet.
' Every procedure has thin overloads that pass Nothing for the transaction, the connection string
' name, or both, and forward to one full overload that does the work. The full overload picks a
' Database from the given connection string name or the ConfigManager default, and adds
' ReturnValue, Input and InputOutput parameters. It then runs the command either on its own or
' inside the caller's transaction, and copies non-NULL output values back into the ByRef arguments
' before returning. An input Nullable without a value is sent as database NULL. The command's
' connection is closed in Finally only when no transaction was passed, because a transaction's
' connection belongs to the caller.
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports AdDataAccessComponent
Imports System


Partial Public Class SqlStoredProcedureExecutor
    Public Shared Function pr_x_GetHeadMappingToReconciliation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        ' Both Nothing and an empty string select the ConfigManager default name. Any other value
        ' is resolved by DatabaseFactory against the named connection strings in configuration, so
        ' it has to name one that exists there.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand marks the command as a stored procedure, so the parameters below
        ' are bound by name to the procedure's declared parameters, and the procedure name string
        ' must match the database object exactly.
        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetHeadMappingToReconciliation")
        ' A ReturnValue parameter is written only by the database with the procedure's RETURN
        ' status. The incoming return_value given as its value does not reach the procedure; it
        ' only matters if the parameter comes back DBNull, in which case the caller's value
        ' survives.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @Error is InputOutput, so the caller's current [error] string is sent in and the
        ' procedure may overwrite it. The same literal name is used again to set Size and to read
        ' the result, so all three uses must change together.
        database.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit Size so the provider reserves room for what
        ' the procedure writes back. A message longer than 4000 characters comes back cut to that
        ' length.
        command.Parameters("@Error").Size = 4000
        ' An empty Nullable is replaced by DBNull.Value so the procedure receives SQL NULL rather
        ' than an unsupplied parameter. For example, debug = True sends True, and debug = Nothing
        ' sends NULL.
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' CommandTimeout is in seconds and every wrapper uses the same ConfigManager value. A
            ' procedure running longer than that is cancelled, and the failure surfaces as an
            ' exception from ExecuteDataSet.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the Database opens its own connection for this call. With
            ' one, the command is bound to the transaction's connection, so its work commits or
            ' rolls back together with the caller's other statements.
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has loaded every result
            ' set, because ADO.NET fills them in once the data reader is closed. A DBNull value
            ' leaves the caller's ByRef variable as it was. Otherwise the Object returned by
            ' GetParameterValue is converted implicitly to the Nullable(Of Integer).
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' The message follows the same rule. If the procedure leaves @Error NULL, [error]
            ' keeps the string the caller sent in, so a variable reused across calls can still
            ' hold an earlier message.
            If Not IsDBNull(database.GetParameterValue(command, "@Error")) Then
                [error] = database.GetParameterValue(command, "@Error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Finally runs on success and on exception alike. When a transaction was supplied, its
            ' connection is left open, since closing it would end the caller's transaction. A
            ' standalone call closes the connection, and only if it is still open, so a connection
            ' the Database already closed is not touched again.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload with no transaction and the default connection string. It forwards to
    ''' the full overload so that all parameter building lives in one place.
    ''' </summary>
    Public Shared Function pr_x_GetHearingDetails(ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer)) As DataSet
        Return pr_x_GetHearingDetails(Nothing, return_value, p_casesuitid, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call against a named connection string. Nothing or an empty string still falls
    ''' back to the default inside the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetHearingDetails(ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetHearingDetails(Nothing, return_value, p_casesuitid, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name. The command
    ''' executes on the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_x_GetHearingDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer)) As DataSet
        Return pr_x_GetHearingDetails(transaction, return_value, p_casesuitid, Nothing)
    End Function

    Public Shared Function pr_x_GetHearingDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_casesuitid As System.Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetHearingDetails")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_casesuitid = 42 binds @p_CaseSuitId = 42, while an empty Nullable binds
        ' NULL. The wrapper never rejects a missing id itself.
        If p_casesuitid.HasValue Then
            database.AddParameter(command, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_casesuitid)
        Else
            database.AddParameter(command, "@p_CaseSuitId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' Only the return status is read back here. When there is no transaction, the Finally
            ' below still closes the connection after the DataSet has been built.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other wrappers: a connection tied to a caller's
            ' transaction is never closed here.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default connection, no transaction. [error] is ByRef all the way down, so a message set by
    ''' the procedure reaches this caller's variable.
    ''' </summary>
    Public Shared Function pr_x_GetImage(ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetImage(Nothing, return_value, accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call with an explicit connection string name. Nothing or empty behaves like the
    ''' overload above.
    ''' </summary>
    Public Shared Function pr_x_GetImage(ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetImage(Nothing, return_value, accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call using the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetImage(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetImage(transaction, return_value, accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetImage(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetImage")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, accountid = 7 sends 7, and an unset accountid sends NULL. The parameter is
        ' added either way, so the procedure always receives every parameter this wrapper
        ' declares.
        If accountid.HasValue Then
            database.AddParameter(command, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            database.AddParameter(command, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Sized like the other message parameters. The lookup key here is "@error", matching the
        ' AddParameter call above rather than the capitalized form used elsewhere in this file.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' The return status and the message are each copied back only when non-NULL. The
            ' DataSet is returned after both have been read.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = database.GetParameterValue(command, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No-transaction, default-connection entry point for pr_x_GetIncomeExpenseData. The org
    ''' element id and the date range pass through unchanged.
    ''' </summary>
    Public Shared Function pr_x_GetIncomeExpenseData(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal startdate As System.Nullable(Of DateTime), ByVal enddate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIncomeExpenseData(Nothing, return_value, orgelementid, startdate, enddate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above, but against a named connection string.
    ''' </summary>
    Public Shared Function pr_x_GetIncomeExpenseData(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal startdate As System.Nullable(Of DateTime), ByVal enddate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetIncomeExpenseData(Nothing, return_value, orgelementid, startdate, enddate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional entry point. Nothing as the last argument selects the ConfigManager connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_x_GetIncomeExpenseData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal startdate As System.Nullable(Of DateTime), ByVal enddate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetIncomeExpenseData(transaction, return_value, orgelementid, startdate, enddate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetIncomeExpenseData(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal startdate As System.Nullable(Of DateTime), ByVal enddate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetIncomeExpenseData")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If orgelementid.HasValue Then
            database.AddParameter(command, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            database.AddParameter(command, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' If startdate has a value and enddate does not, @startDate carries the value and @endDate
        ' is NULL. Values go out as DbType.DateTime exactly as given, time of day included.
        If startdate.HasValue Then
            database.AddParameter(command, "@startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, startdate)
        Else
            database.AddParameter(command, "@startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If enddate.HasValue Then
            database.AddParameter(command, "@endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, enddate)
        Else
            database.AddParameter(command, "@endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is lower case here while @Debug below is capitalized. Each spelling is used the
        ' same way throughout this method, and the procedure's own parameter names decide which
        ' spelling binds.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' When a transaction is passed, the command runs on that transaction's connection,
            ' whichever connection string name chose the Database above.
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' Both outputs can be read only now, after loading the DataSet has closed the reader.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = database.GetParameterValue(command, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Leaves a transaction's connection open for the caller to commit or roll back.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Lookup with no filter values, only the message and the debug flag. Uses the default
    ''' connection and no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetInstrumentType(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInstrumentType(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant, run outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_GetInstrumentType(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetInstrumentType(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional variant with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetInstrumentType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInstrumentType(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for pr_x_GetInstrumentType. Its parameters, execution, read-back and cleanup
    ''' match pr_x_GetHeadMappingToReconciliation step for step; only the procedure name differs.
    ''' </summary>
    Public Shared Function pr_x_GetInstrumentType(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetInstrumentType")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's current [error] travels in as the input half of this InputOutput parameter.
        ' Only the value coming back is checked for DBNull.
        database.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Chooses between a self-managed connection and the caller's transaction, as in every
            ' wrapper here.
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' The RETURN status overwrites return_value only when the database reports one.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' A NULL message keeps the caller's previous [error] value.
            If Not IsDBNull(database.GetParameterValue(command, "@Error")) Then
                [error] = database.GetParameterValue(command, "@Error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call used outside a transaction.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Entry point for pr_x_GetInventoryCategoryInObject with no transaction and no connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_x_GetInventoryCategoryInObject(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInventoryCategoryInObject(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant, run outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_GetInventoryCategoryInObject(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetInventoryCategoryInObject(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional variant with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetInventoryCategoryInObject(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInventoryCategoryInObject(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetInventoryCategoryInObject(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetInventoryCategoryInObject")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Same 4000-character ceiling on the returned message as the other @Error parameters.
        database.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, ExecuteDataSet manages the connection; with one, it joins the
            ' caller's unit of work.
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' The message is copied back only when the procedure set a non-NULL value.
            If Not IsDBNull(database.GetParameterValue(command, "@Error")) Then
                [error] = database.GetParameterValue(command, "@Error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped with a transaction, because the caller still needs that
            ' connection open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default-connection, non-transactional call for pr_x_GetInwardClearingLot with an optional
    ''' lot number.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLot(ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInwardClearingLot(Nothing, return_value, p_lotnumber, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant, run outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLot(ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_GetInwardClearingLot(Nothing, return_value, p_lotnumber, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional variant with the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLot(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInwardClearingLot(transaction, return_value, p_lotnumber, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_GetInwardClearingLot(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("pr_x_GetInwardClearingLot")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_lotnumber = 15 sends 15. An unset value reaches the procedure as NULL
        ' instead of raising an error in the wrapper.
        If p_lotnumber.HasValue Then
            database.AddParameter(command, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lotnumber)
        Else
            database.AddParameter(command, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput, so the procedure can replace the caller's message. The Size set on the next
        ' line keeps room for up to 4000 characters coming back.
        database.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Standalone execution: the Database opens a connection for this call, and the Finally
            ' below closes it if it is still open.
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' The return status is read after all result sets have been loaded into ds.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = database.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' A NULL @Error leaves [error] unchanged, so an earlier message in a reused variable
            ' survives.
            If Not IsDBNull(database.GetParameterValue(command, "@Error")) Then
                [error] = database.GetParameterValue(command, "@Error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Finally applies the same rule: only a non-transactional call closes the command's
            ' connection.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_x_GetInwardClearingLotPass, with the same argument shape as
    ''' pr_x_GetInwardClearingLot. It forwards with Nothing for both the transaction and the
    ''' connection string name, so the call runs outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_GetInwardClearingLotPass(ByRef return_value As System.Nullable(Of Integer), ByVal p_lotnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_GetInwardClearingLotPass(Nothing, return_value, p_lotnumber, [error], debug, Nothing)
    End Function

End Class
