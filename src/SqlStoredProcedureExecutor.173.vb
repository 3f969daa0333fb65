Partial Public Class SqlStoredProcedureExecutor


#Region "Methods"

    ''' <summary>
    ''' Gets the reconciled master data.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciledMasterData(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_re_GetReconciledMasterData(Nothing, return_value, accountid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the reconciled master data.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciledMasterData(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName also falls back to the
        ' default.
        Return pr_re_GetReconciledMasterData(Nothing, return_value, accountid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the reconciled master data.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciledMasterData(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction. Nothing for the connection name selects the
        ' default database object.
        Return pr_re_GetReconciledMasterData(transaction, return_value, accountid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the reconciled master data.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciledMasterData(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Parameters are added in a fixed order: status first, then inputs, then @error and
        ' @debug. Each output value is read back by name after execution.
        Dim database As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Nothing and "" both fall back to the configured default connection string name. Any
        ' other value must name a connection string that DatabaseFactory can resolve.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_re_GetReconciledMasterData")
        ' The value given for a ReturnValue parameter is not sent to the procedure. The slot is
        ' filled with the procedure's RETURN status after execution.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing accountid is sent as DBNull rather than left out, so @AccountId is always
        ' supplied and the procedure decides what NULL means.
        If accountid.HasValue Then
            database.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            database.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so the procedure receives whatever text the caller's variable
        ' already holds. Clear it before each call if a message left over from an earlier call
        ' must not be sent back in.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size to receive text. 4000 caps how
        ' much of the procedure's message can come back.
        dbCommand.Parameters("@error").Size = 4000
        ' A missing debug flag reaches the procedure as NULL, not as False.
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet = Nothing
        Try
            ' The shared configured timeout is applied before execution, so it covers the whole
            ' procedure run and result fill.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Without a transaction, the library supplies the connection. With one, the command
            ' runs on the transaction's connection and sees that transaction's uncommitted work.
            If transaction Is Nothing Then
                results = database.ExecuteDataSet(dbCommand)
            Else
                results = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has finished filling the
            ' set. A DBNull status leaves return_value holding whatever the caller passed in.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter unboxes directly into Nullable(Of Int32).
                return_value = DirectCast(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' If @error comes back NULL, the caller's variable keeps its previous text. If the
            ' procedure leaves @error untouched, the value passed in comes straight back out.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            ' Every failure propagates to the caller. In that case return_value and error are not
            ' updated from the command.
            Throw ex
        Finally
            ' With a transaction, the connection belongs to the caller and must stay open for the
            ' rest of that transaction. Only the no-transaction path is closed here, and only when
            ' a connection is attached and still open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Gets the reconciliation date.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="year">The nullable year parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciliationDate(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), year As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_re_GetReconciliationDate(Nothing, return_value, accountid, year, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the reconciliation date.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="year">The nullable year parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciliationDate(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), year As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName uses the default.
        Return pr_re_GetReconciliationDate(Nothing, return_value, accountid, year, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the reconciliation date.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="year">The nullable year parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciliationDate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), year As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default database object.
        Return pr_re_GetReconciliationDate(transaction, return_value, accountid, year, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the reconciliation date.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="year">The nullable year parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReconciliationDate(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), year As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim database As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Nothing and "" both select the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_re_GetReconciliationDate")
        ' The return_value passed in is never sent. This slot only receives the procedure's RETURN
        ' status.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing accountid is sent as DBNull so the procedure always gets @AccountId.
        If accountid.HasValue Then
            database.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            database.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A missing year is sent as NULL, not as 0, so the procedure can tell "no year" apart from
        ' year 0.
        If year.HasValue Then
            database.AddParameter(dbCommand, "@Year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, year)
        Else
            database.AddParameter(dbCommand, "@Year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current error text is sent in along with the request for a message back.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size must be set after AddParameter. 4000 is the most message text that can come
        ' back.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet = Nothing
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                results = database.ExecuteDataSet(dbCommand)
            Else
                results = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A DBNull status leaves return_value as the caller passed it.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' A NULL @error leaves the caller's previous text in place.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call obtained for itself is closed. A transaction's
            ' connection stays open for the caller.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Gets the report header detail.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReportHeaderDetail(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Takes no filter inputs, only the status, message and debug flag. Runs with no
        ' transaction on the default connection string.
        Return pr_re_GetReportHeaderDetail(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the report header detail.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReportHeaderDetail(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName uses the default.
        Return pr_re_GetReportHeaderDetail(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the report header detail.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReportHeaderDetail(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default database object.
        Return pr_re_GetReportHeaderDetail(transaction, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the report header detail.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetReportHeaderDetail(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim database As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Nothing and "" both select the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_re_GetReportHeaderDetail")
        ' This procedure receives only @error and @debug as inputs. The return slot is filled
        ' after execution.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's existing error text is sent in, so clear it first to avoid echoing an old
        ' message.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' 4000 is the most message text that can come back from this procedure.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet = Nothing
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                results = database.ExecuteDataSet(dbCommand)
            Else
                results = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The status is read only after the data set is filled. A DBNull status keeps the
            ' caller's value.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' A NULL @error keeps the caller's previous text.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is left open for the caller. Only a connection this call
            ' opened is closed.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Gets the single code.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="maincode">The string maincode parameter.</param>
    ''' <param name="subcode">The string subcode parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetSingleCode(ByRef return_value As System.Nullable(Of Int32), maincode As String, subcode As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string. Null codes become DBNull,
        ' while empty codes are sent as "".
        Return pr_re_GetSingleCode(Nothing, return_value, maincode, subcode, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the single code.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="maincode">The string maincode parameter.</param>
    ''' <param name="subcode">The string subcode parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetSingleCode(ByRef return_value As System.Nullable(Of Int32), maincode As String, subcode As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName uses the default.
        Return pr_re_GetSingleCode(Nothing, return_value, maincode, subcode, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the single code.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="maincode">The string maincode parameter.</param>
    ''' <param name="subcode">The string subcode parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetSingleCode(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), maincode As String, subcode As String, ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default database object.
        Return pr_re_GetSingleCode(transaction, return_value, maincode, subcode, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the single code.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="maincode">The string maincode parameter.</param>
    ''' <param name="subcode">The string subcode parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetSingleCode(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), maincode As String, subcode As String, ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim database As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Nothing and "" both select the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_re_GetSingleCode")
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Only Nothing becomes DBNull. An empty string is sent as an empty string, so "" and
        ' Nothing reach the procedure as different values.
        If maincode IsNot Nothing Then
            database.AddParameter(dbCommand, "@MainCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, maincode)
        Else
            database.AddParameter(dbCommand, "@MainCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Sets the declared length of @MainCode to 10 characters, and must come after AddParameter
        ' because the parameter only exists from then on. Keep main codes within 10 characters,
        ' since that is all the declared size holds.
        dbCommand.Parameters("@MainCode").Size = 10
        ' As with maincode, only Nothing maps to DBNull, and an empty sub code is sent as "".
        If subcode IsNot Nothing Then
            database.AddParameter(dbCommand, "@SubCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, subcode)
        Else
            database.AddParameter(dbCommand, "@SubCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @SubCode gets the same 10-character declared length as @MainCode, applied to each code
        ' separately. For example, a 10-character main code with a 10-character sub code is within
        ' bounds.
        dbCommand.Parameters("@SubCode").Size = 10
        ' The caller's error text goes in unchanged and may be replaced on the way out.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' 4000 caps the returned message text.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet = Nothing
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                results = database.ExecuteDataSet(dbCommand)
            Else
                results = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A DBNull status leaves return_value as it was on entry.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' A NULL @error leaves the caller's previous text in place.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call owns is closed. A transaction's connection stays open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Gets the t ledger.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTLedger(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string.
        Return pr_re_GetTLedger(Nothing, return_value, accountid, transactiondate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the t ledger.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTLedger(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName uses the default.
        Return pr_re_GetTLedger(Nothing, return_value, accountid, transactiondate, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the t ledger.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTLedger(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default database object.
        Return pr_re_GetTLedger(transaction, return_value, accountid, transactiondate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the t ledger.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTLedger(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim database As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Nothing and "" both select the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_re_GetTLedger")
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing accountid is sent as DBNull so @AccountId is always supplied.
        If accountid.HasValue Then
            database.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            database.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A missing transactiondate reaches the procedure as NULL. A supplied value is sent as
        ' DbType.DateTime, time of day included, so the caller decides whether to strip the time.
        If transactiondate.HasValue Then
            database.AddParameter(dbCommand, "@TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, transactiondate)
        Else
            database.AddParameter(dbCommand, "@TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current error text is sent in, so clear it first if no prior message should
        ' be sent.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' 4000 is the most message text that can come back.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet = Nothing
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                results = database.ExecuteDataSet(dbCommand)
            Else
                results = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Read after the fill completes. A DBNull status keeps the caller's value.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' A NULL @error keeps the caller's previous text.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is left open. Only a connection this call obtained is
            ' closed.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Gets the trust bank account head.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTrustBankAccountHead(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Takes no filter inputs. Runs with no transaction on the default connection string.
        Return pr_re_GetTrustBankAccountHead(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the trust bank account head.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTrustBankAccountHead(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName uses the default.
        Return pr_re_GetTrustBankAccountHead(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the trust bank account head.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTrustBankAccountHead(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction on the default database object.
        Return pr_re_GetTrustBankAccountHead(transaction, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the trust bank account head.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetTrustBankAccountHead(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim database As Microsoft.Practices.EnterpriseLibrary.Data.Database = Nothing
        ' Nothing and "" both select the configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = database.GetStoredProcCommand("pr_re_GetTrustBankAccountHead")
        ' The return_value passed in only seeds the status slot and is not sent to the procedure.
        database.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's error text is sent in and may be replaced on the way out.
        database.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' 4000 caps the returned message text.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Dim results As DataSet = Nothing
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                results = database.ExecuteDataSet(dbCommand)
            Else
                results = database.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A DBNull status leaves return_value unchanged.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = DirectCast(database.GetParameterValue(dbCommand, "@RETURN_VALUE"), Global.System.Nullable(Of Int32))
            End If
            ' A NULL @error leaves the caller's previous text in place.
            If Not IsDBNull(database.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(database.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call owns is closed. A transaction's connection stays open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Gets the un reconciled data.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="processtypeid">The nullable processtypeid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetUnReconciledData(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), processtypeid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs with no transaction on the default connection string. Null accountid, processtypeid
        ' and transactiondate each reach the procedure as NULL.
        Return pr_re_GetUnReconciledData(Nothing, return_value, accountid, processtypeid, transactiondate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Gets the un reconciled data.
    ''' </summary>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="processtypeid">The nullable processtypeid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <param name="connectionStringName">string identifying the connection string.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetUnReconciledData(ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), processtypeid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs with no transaction. A null or empty connectionStringName falls back to the
        ' default.
        Return pr_re_GetUnReconciledData(Nothing, return_value, accountid, processtypeid, transactiondate, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Gets the un reconciled data.
    ''' </summary>
    ''' <param name="transaction">The Transaction object to execute the command in.</param>
    ''' <param name="return_value">The nullable return_value parameter.</param>
    ''' <param name="accountid">The nullable accountid parameter.</param>
    ''' <param name="processtypeid">The nullable processtypeid parameter.</param>
    ''' <param name="transactiondate">The nullable transactiondate parameter.</param>
    ''' <param name="error">The string error parameter.</param>
    ''' <param name="debug">The nullable debug parameter.</param>
    ''' <returns>A DataSet.</returns>
    Public Overloads Shared Function pr_re_GetUnReconciledData(transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), accountid As System.Nullable(Of Int32), processtypeid As System.Nullable(Of Int32), transactiondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction. Nothing for the connection name selects the
        ' default database object.
        Return pr_re_GetUnReconciledData(transaction, return_value, accountid, processtypeid, transactiondate, [error], debug, Nothing)
    End Function


#End Region

End Class
