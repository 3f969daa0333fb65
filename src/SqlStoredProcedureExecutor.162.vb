' Each public function runs the stored procedure of the same name and returns every result set it
' produces as a DataSet. The fullest overload of each procedure picks a database from the given
' connection string name, or from ConfigManager when the name is Nothing or empty. It then binds
' the inputs, sending SQL NULL for a missing value, and runs the command in the caller's
' transaction or on its own connection. It copies the return value and the non-NULL output strings
' back through ByRef arguments. The shorter overloads fill the missing transaction or connection
' name with Nothing and delegate.
Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' This procedure has only this single full overload, so callers must pass transaction and
    ''' connectionStringName themselves. Pass Nothing for either to get the default behaviour of the
    ''' other procedures: the method's own connection, and the configured connection string.
    ''' </summary>
    Public Shared Function pr_r_AccountHeadTreeView(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_showrecord As System.Nullable(Of Boolean), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to
        ' ConfigManager.ConnectionStringName. Any other text must name a configured connection, or
        ' CreateDatabase fails before any parameter is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are added to this command by name. Each name below must match a parameter the
        ' procedure declares, with its spelling and the size set here.
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_r_AccountHeadTreeView")

        ' With direction ReturnValue, ADO.NET ignores the value passed in. return_value is only an
        ' out channel, filled after execution from the procedure's RETURN status.
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable without a value becomes DBNull.Value, so the procedure sees SQL NULL. For
        ' example, p_accountheadid = Nothing sends NULL, while p_accountheadid = 12 sends 12 as an
        ' Int32.
        If p_accountheadid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            _db.AddParameter(_cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' p_showrecord follows the same rule: False and True are sent as bit values, and only a
        ' Nothing argument becomes NULL.
        If p_showrecord.HasValue = True Then
            _db.AddParameter(_cmd, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
        Else
            _db.AddParameter(_cmd, "@p_ShowRecord", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' InputOutput means the caller's current return_query is sent into the procedure as well
        ' as being read back afterwards.
        _db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The Size is set after AddParameter because the overload used takes no size. 4000 is the
        ' most text this parameter can carry each way, so longer output comes back cut to 4000
        ' characters.
        _cmd.Parameters("@Return_Query").Size = 4000

        ' [error] is bound exactly like @Return_Query: it is sent in with the caller's current
        ' text and read back after execution.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000

        ' debug is passed through unchanged, and Nothing sends NULL rather than False.
        If debug.HasValue = True Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration, not from the caller, and covers the whole
            ' ExecuteDataSet call. It is set inside the Try so the Finally block still runs if the
            ' assignment throws.
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim _dataSet As System.Data.DataSet
            ' With no transaction, Enterprise Library supplies the connection for this call. With
            ' a transaction, the command runs on that transaction's connection, and committing or
            ' rolling back is left to the caller.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_cmd)
            Else
                _dataSet = _db.ExecuteDataSet(_cmd, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has finished reading
            ' every result set. A DBNull result leaves the caller's ByRef variable as it was, so a
            ' NULL @error keeps whatever text the caller passed in.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, and this assignment relies on VB's implicit
                ' conversion of the boxed Int32 to Nullable(Of Integer).
                return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
                return_query = _db.GetParameterValue(_cmd, "@Return_Query")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = _db.GetParameterValue(_cmd, "@error")
            End If

            ' The Finally block still runs before the DataSet reaches the caller.
            Return _dataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' The connection is closed only when no transaction was passed. A transaction's
            ' connection stays open, because closing it would end the caller's transaction before
            ' it could be committed.
            If transaction Is Nothing Then
                ' The Nothing check covers the case where no connection is attached to the
                ' command. The State check avoids closing a connection that is not open.
                If Not _cmd.Connection Is Nothing Then
                    If _cmd.Connection.State = System.Data.ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' With no transaction and no connection string name, the procedure runs on its own connection
    ''' against the configured default database.
    ''' </summary>
    Public Shared Function pr_r_GetBalanceType(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetBalanceType(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The caller chooses the database by connection string name, and the method still runs outside
    ''' any transaction.
    ''' </summary>
    Public Shared Function pr_r_GetBalanceType(ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetBalanceType(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' The procedure runs in the caller's transaction on the configured default database, and that
    ''' connection is left open afterwards.
    ''' </summary>
    Public Shared Function pr_r_GetBalanceType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetBalanceType(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetBalanceType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_r_GetBalanceType")

        ' As in every procedure here, @RETURN_VALUE is added first and ignores the value passed
        ' in.
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        _db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' @Return_Query and @error are each capped at 4000 characters in both directions.
        _cmd.Parameters("@Return_Query").Size = 4000

        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim _dataSet As System.Data.DataSet
            ' A missing transaction means this method manages the connection, and the Finally
            ' block below closes it.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_cmd)
            Else
                _dataSet = _db.ExecuteDataSet(_cmd, transaction)
            End If

            ' The three outputs are copied back separately, so a NULL in one does not stop the
            ' others from being assigned.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
                return_query = _db.GetParameterValue(_cmd, "@Return_Query")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = _db.GetParameterValue(_cmd, "@error")
            End If

            Return _dataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' The same ownership rule as above applies: only a connection this method used without
            ' a caller's transaction is closed here.
            If transaction Is Nothing Then
                If Not _cmd.Connection Is Nothing Then
                    If _cmd.Connection.State = System.Data.ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    Public Shared Function pr_r_GetCashBookDetailsTemplateReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_resulttype As String, ByVal p_isshowclearingorreport As System.Nullable(Of Byte), ByVal p_currentfinyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetCashBookDetailsTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_asondate, p_resulttype, p_isshowclearingorreport, p_currentfinyearid, p_orgelementid, p_displayallheads, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetCashBookDetailsTemplateReport(ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_resulttype As String, ByVal p_isshowclearingorreport As System.Nullable(Of Byte), ByVal p_currentfinyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetCashBookDetailsTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_asondate, p_resulttype, p_isshowclearingorreport, p_currentfinyearid, p_orgelementid, p_displayallheads, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_r_GetCashBookDetailsTemplateReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_resulttype As String, ByVal p_isshowclearingorreport As System.Nullable(Of Byte), ByVal p_currentfinyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetCashBookDetailsTemplateReport(transaction, return_value, p_userdefinedtemplateid, p_asondate, p_resulttype, p_isshowclearingorreport, p_currentfinyearid, p_orgelementid, p_displayallheads, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Every filter argument is optional in the same way: a missing value becomes SQL NULL and is
    ''' left for the procedure to interpret.
    ''' </summary>
    Public Shared Function pr_r_GetCashBookDetailsTemplateReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_resulttype As String, ByVal p_isshowclearingorreport As System.Nullable(Of Byte), ByVal p_currentfinyearid As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_r_GetCashBookDetailsTemplateReport")

        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If p_userdefinedtemplateid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userdefinedtemplateid)
        Else
            _db.AddParameter(_cmd, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' p_asondate is sent as DbType.DateTime, so the whole Date value is sent, including any
        ' time of day.
        If p_asondate.HasValue = True Then
            _db.AddParameter(_cmd, "@p_asOnDate", DbType.[DateTime], ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            _db.AddParameter(_cmd, "@p_asOnDate", DbType.[DateTime], ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Only Nothing becomes NULL. An empty string is not Nothing, so "" is sent as an empty
        ' value rather than NULL.
        If Not p_resulttype Is Nothing Then
            _db.AddParameter(_cmd, "@p_resultType", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_resulttype)
        Else
            _db.AddParameter(_cmd, "@p_resultType", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after either branch, so it also applies when NULL is sent. With Size 1
        ' on a fixed-length type, at most one character of p_resulttype goes to the procedure:
        ' "Summary" would arrive as "S".
        _cmd.Parameters("@p_resultType").Size = 1

        ' A Byte parameter accepts only 0 to 255, and the Nullable(Of Byte) type already enforces
        ' that range before the call.
        If p_isshowclearingorreport.HasValue = True Then
            _db.AddParameter(_cmd, "@p_isShowClearingOrReport", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowclearingorreport)
        Else
            _db.AddParameter(_cmd, "@p_isShowClearingOrReport", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' p_currentfinyearid and p_orgelementid below follow the same missing-value-to-NULL rule,
        ' as Int32 values.
        If p_currentfinyearid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_currentFinYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_currentfinyearid)
        Else
            _db.AddParameter(_cmd, "@p_currentFinYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_orgelementid.HasValue = True Then
            _db.AddParameter(_cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            _db.AddParameter(_cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_displayallheads.HasValue = True Then
            _db.AddParameter(_cmd, "@p_displayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_displayallheads)
        Else
            _db.AddParameter(_cmd, "@p_displayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Apart from @RETURN_VALUE, @error is the only value this procedure hands back by
        ' reference.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000

        ' This procedure's debug parameter is bound under the lowercase name @debug.
        If debug.HasValue = True Then
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim _dataSet As System.Data.DataSet
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_cmd)
            Else
                _dataSet = _db.ExecuteDataSet(_cmd, transaction)
            End If

            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
            End If
            ' Only @RETURN_VALUE and @error are read back here, matching the absence of
            ' @Return_Query in this procedure's parameter list.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = _db.GetParameterValue(_cmd, "@error")
            End If

            Return _dataSet

        Catch ex As Exception
            Throw ex

        Finally
            If transaction Is Nothing Then
                If Not _cmd.Connection Is Nothing Then
                    If _cmd.Connection.State = System.Data.ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' financialyear and formulaid are plain strings, so Nothing is their only way to send NULL.
    ''' </summary>
    Public Shared Function pr_r_GetComparativeRatioFormulaDataYearly(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal financialyear As String, ByVal formulaid As String, ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetComparativeRatioFormulaDataYearly(Nothing, return_value, orgelementid, financialyear, formulaid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetComparativeRatioFormulaDataYearly(ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal financialyear As String, ByVal formulaid As String, ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetComparativeRatioFormulaDataYearly(Nothing, return_value, orgelementid, financialyear, formulaid, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_r_GetComparativeRatioFormulaDataYearly(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal financialyear As String, ByVal formulaid As String, ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetComparativeRatioFormulaDataYearly(transaction, return_value, orgelementid, financialyear, formulaid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetComparativeRatioFormulaDataYearly(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal financialyear As String, ByVal formulaid As String, ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_r_GetComparativeRatioFormulaDataYearly")

        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' orgelementid = Nothing sends NULL, and orgelementid = 3 sends 3.
        If orgelementid.HasValue = True Then
            _db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            _db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' An empty financialyear is not Nothing, so "" reaches the procedure as an empty string
        ' rather than NULL.
        If Not financialyear Is Nothing Then
            _db.AddParameter(_cmd, "@FinancialYear", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, financialyear)
        Else
            _db.AddParameter(_cmd, "@FinancialYear", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The 500-character limit is applied after either branch, so longer financialyear text is
        ' cut to 500 characters on the way in.
        _cmd.Parameters("@FinancialYear").Size = 500

        If Not formulaid Is Nothing Then
            _db.AddParameter(_cmd, "@FormulaId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, formulaid)
        Else
            _db.AddParameter(_cmd, "@FormulaId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' formulaid has the same 500-character cap as financialyear.
        _cmd.Parameters("@FormulaId").Size = 500

        ' @Return_Query is bound after the inputs, and the caller's current value is sent in
        ' before execution.
        _db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        _cmd.Parameters("@Return_Query").Size = 4000

        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim _dataSet As System.Data.DataSet
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_cmd)
            Else
                _dataSet = _db.ExecuteDataSet(_cmd, transaction)
            End If

            ' Each output is read back only after ExecuteDataSet has returned, and a DBNull value
            ' leaves the caller's variable unchanged.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
                return_query = _db.GetParameterValue(_cmd, "@Return_Query")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = _db.GetParameterValue(_cmd, "@error")
            End If

            Return _dataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' When a transaction was passed, its connection stays open so the caller can still
            ' commit or roll back.
            If transaction Is Nothing Then
                If Not _cmd.Connection Is Nothing Then
                    If _cmd.Connection.State = System.Data.ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_r_GetFinancialYear. financialyearid and orgelementid without a value become SQL
    ''' NULL, and return_query and [error] come back when not NULL.
    ''' </summary>
    Public Shared Function pr_r_GetFinancialYear(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal financialyearid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' This fullest overload comes first in pr_r_GetFinancialYear, and the three shorter
        ' overloads after it delegate here with Nothing in place of the arguments they omit.
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_r_GetFinancialYear")

        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' financialyearid is sent as an Int32, and only a missing value becomes NULL.
        If financialyearid.HasValue = True Then
            _db.AddParameter(_cmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, financialyearid)
        Else
            _db.AddParameter(_cmd, "@FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If orgelementid.HasValue = True Then
            _db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            _db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @Return_Query and @error keep the same 4000-character limit used throughout this class.
        _db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        _cmd.Parameters("@Return_Query").Size = 4000

        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            ' The debug parameter is bound under the lowercase name @debug for this procedure.
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            _cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim _dataSet As System.Data.DataSet
            ' Execution follows the same split as the other procedures: the method's own
            ' connection when transaction is Nothing, otherwise the transaction's connection.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_cmd)
            Else
                _dataSet = _db.ExecuteDataSet(_cmd, transaction)
            End If

            ' A NULL return value leaves return_value holding whatever the caller passed in.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
                return_query = _db.GetParameterValue(_cmd, "@Return_Query")
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = _db.GetParameterValue(_cmd, "@error")
            End If

            Return _dataSet

        Catch ex As Exception
            Throw ex

        Finally
            ' The connection is closed only when no transaction was given.
            If transaction Is Nothing Then
                If Not _cmd.Connection Is Nothing Then
                    If _cmd.Connection.State = System.Data.ConnectionState.Open Then
                        _cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs outside any transaction on the configured default database.
    ''' </summary>
    Public Shared Function pr_r_GetFinancialYear(ByRef return_value As System.Nullable(Of Integer), ByVal financialyearid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetFinancialYear(Nothing, return_value, financialyearid, orgelementid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs outside any transaction, on the database chosen by connectionStringName, or on the
    ''' default when the name is empty.
    ''' </summary>
    Public Shared Function pr_r_GetFinancialYear(ByRef return_value As System.Nullable(Of Integer), ByVal financialyearid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_r_GetFinancialYear(Nothing, return_value, financialyearid, orgelementid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs in the caller's transaction on the configured default database, and leaves that
    ''' connection open afterwards.
    ''' </summary>
    Public Shared Function pr_r_GetFinancialYear(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal financialyearid As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_r_GetFinancialYear(transaction, return_value, financialyearid, orgelementid, return_query, [error], debug, Nothing)
    End Function

End Class
