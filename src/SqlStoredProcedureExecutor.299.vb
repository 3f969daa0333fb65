' Runs four SQL Server stored procedures through the Enterprise Library Data block and returns
' each result as a DataSet, copying output and return values back into ByRef arguments. Each
' procedure has four overloads. The three shorter ones pass Nothing for the transaction, the
' connection string name or both, then forward to the full overload, which does all the work. The
' full overload picks a Database from the given or configured connection string name, builds the
' parameters, runs the command (inside the caller's transaction when one is given) and then reads
' the outputs back. The connection is closed in Finally only when no transaction was passed, so a
' caller who supplies a transaction keeps ownership of its connection, commit and rollback.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    #Region "Get Procedures Region"

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSegmentWise(ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Nothing for both the transaction and the connection string name makes the call run
        ' outside any transaction, using the configured default name. return_value,
        ' p_outtotaloutstandingadvances and [error] are ByRef here too, so values set by the full
        ' overload reach this caller.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetPriorityWeakerSectionSegmentWise(Nothing, return_value, p_date, p_orgelementid, p_dividingvalue, p_outtotaloutstandingadvances, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSegmentWise(ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A Nothing transaction means the full overload runs without one and closes any open
        ' command connection afterwards. connectionStringName is forwarded unchanged, so Nothing
        ' or an empty name still falls back to the configured default.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetPriorityWeakerSectionSegmentWise(Nothing, return_value, p_date, p_orgelementid, p_dividingvalue, p_outtotaloutstandingadvances, _
[error], debug, connectionStringName)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSegmentWise(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' With a transaction but no connection name, the Database is built from the configured
        ' default name while execution uses the transaction passed in. Committing or rolling that
        ' transaction back stays with the caller.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetPriorityWeakerSectionSegmentWise(transaction, return_value, p_date, p_orgelementid, p_dividingvalue, p_outtotaloutstandingadvances, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSegmentWise(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' An empty or Nothing connectionStringName falls back to
        ' ConfigManager.ConnectionStringName; any other value goes to
        ' DatabaseFactory.CreateDatabase as a configured name. This happens before the Try, so a
        ' failure here propagates before any command or connection exists.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command names the procedure directly. The parameter names added below must match the
        ' procedure's own parameter names, because stored procedure arguments are bound by name.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetPriorityWeakerSectionSegmentWise")
        ' return_value is overwritten only after execution, and only when the value read back for
        ' @RETURN_VALUE is not DBNull.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input becomes SQL NULL when it has no value. For example, p_date = Nothing
        ' sends DBNull.Value for @p_Date, while a set DateTime sends that date. @p_orgElementId,
        ' @p_DividingValue and @Debug follow the same HasValue pattern.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_dividingvalue.HasValue Then
            ' DbType.Currency maps the Decimal to SQL Server's money type, so the value sent is
            ' limited to that type's range and its four decimal places.
            db.AddParameter(dbCommand, "@p_DividingValue", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_dividingvalue)
        Else
            db.AddParameter(dbCommand, "@p_DividingValue", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This InputOutput parameter sends the caller's current total and receives the procedure's
        ' total, which is copied back into the ByRef argument after execution.
        db.AddParameter(dbCommand, "@p_OutTotalOutstandingAdvances", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotaloutstandingadvances)
        ' @error is also InputOutput, so the caller's [error] text goes in and a message can come
        ' back in the same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size to reserve room for the
        ' returned value. 4000 caps the message read back at 4000 characters, and longer text from
        ' the procedure is cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        ' debug = Nothing sends NULL for @Debug; True or False sends that bit.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager.CommandTimeOut inside the Try, so all four
            ' procedures here share one configured limit instead of the provider default.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, the Data block runs the command on a connection it manages
            ' itself. With one, the command runs on the transaction's connection, so its work
            ' commits or rolls back together with the caller's other statements.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are read only after ExecuteDataSet returns, because the provider fills them
            ' once the result sets have been consumed. Each is copied only when it is not DBNull;
            ' otherwise the caller keeps what it passed in. For example, [error] = "start" stays
            ' "start" when the procedure leaves @error NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' CType unboxes the Object from GetParameterValue. The DBNull check above is
                ' needed because converting DBNull to Nullable(Of Int32) throws
                ' InvalidCastException.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_OutTotalOutstandingAdvances")) Then
                ' The total comes back as a Decimal from the money parameter and replaces the
                ' caller's value only when the procedure returns a non-NULL result.
                p_outtotaloutstandingadvances = CType(db.GetParameterValue(dbCommand, "@p_OutTotalOutstandingAdvances"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' results holds the procedure's result sets as tables in the order they were returned.
            ' All outputs have already been assigned by this point.
            Return results
        Catch ex As Exception
            ' Any failure from execution or from reading outputs goes to the caller. Because the
            ' ByRef assignments follow ExecuteDataSet, a failure during execution leaves
            ' return_value, the total and [error] as the caller passed them.
            Throw ex
        Finally
            ' Finally runs on success and failure alike. The connection is closed only when this
            ' method owns it: no transaction was passed and the command still holds an open
            ' connection. Closing it while a caller's transaction is active would end that
            ' transaction's work.
            If transaction Is Nothing AndAlso Not (dbCommand.Connection) Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSummary(ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Same forwarding as the segment-wise overloads, but without a dividing value. The default
        ' connection name and no transaction are chosen by passing Nothing for both.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetPriorityWeakerSectionSummary(Nothing, return_value, p_date, p_orgelementid, p_outtotaloutstandingadvances, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSummary(ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction is used. A Nothing or empty connectionStringName is resolved to the
        ' configured default by the full overload.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetPriorityWeakerSectionSummary(Nothing, return_value, p_date, p_orgelementid, p_outtotaloutstandingadvances, _
[error], debug, connectionStringName)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSummary(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' The caller's transaction is used with the default configured database. The caller still
        ' commits or rolls back.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetPriorityWeakerSectionSummary(transaction, return_value, p_date, p_orgelementid, p_outtotaloutstandingadvances, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetPriorityWeakerSectionSummary(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef p_outtotaloutstandingadvances As System.Nullable(Of Decimal), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Database selection matches the segment-wise procedure: an empty or Nothing name means
        ' ConfigManager.ConnectionStringName.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This procedure takes @p_Date and @p_orgElementId as inputs and returns a total through
        ' @p_OutTotalOutstandingAdvances. It has no @p_DividingValue.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetPriorityWeakerSectionSummary")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_date and p_orgelementid each send SQL NULL when they have no value.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's total is sent as money and later replaced by the procedure's result when
        ' that result is not NULL.
        db.AddParameter(dbCommand, "@p_OutTotalOutstandingAdvances", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outtotaloutstandingadvances)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000-character buffer bounds the message returned in @error; longer text is
        ' truncated.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Same shared configured timeout as the other procedures in this file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' A transaction, when given, decides the connection used and the scope in which this
            ' procedure's work commits.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Results are read back only after execution and only when non-NULL, so a NULL return
            ' leaves the caller's return_value untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' For example, if the caller passes 0 and the procedure sets 1500.25, the argument
            ' becomes 1500.25; if the procedure leaves it NULL, it stays 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_OutTotalOutstandingAdvances")) Then
                p_outtotaloutstandingadvances = CType(db.GetParameterValue(dbCommand, "@p_OutTotalOutstandingAdvances"), System.Nullable(Of Decimal))
            End If
            ' The returned message replaces [error] only when the procedure set @error to a
            ' non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            ' All three ByRef outputs are settled before the DataSet is handed back.
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed and it is still open; a
            ' caller-owned transaction connection is left open.
            If transaction Is Nothing AndAlso Not (dbCommand.Connection) Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetProceduresMetaData(ByRef return_value As System.Nullable(Of Int32), ByVal p_procedurename As String) As DataSet
        ' This procedure has no @error or @Debug parameters, so these overloads carry only
        ' return_value and the procedure name.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetProceduresMetaData(Nothing, return_value, p_procedurename, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetProceduresMetaData(ByRef return_value As System.Nullable(Of Int32), ByVal p_procedurename As String, ByVal connectionStringName As String) As DataSet
        ' Forwards with no transaction. An empty or Nothing connectionStringName becomes the
        ' configured default.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetProceduresMetaData(Nothing, return_value, p_procedurename, connectionStringName)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetProceduresMetaData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_procedurename As String) As DataSet
        ' Runs within the caller's transaction, using the default configured database.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetProceduresMetaData(transaction, return_value, p_procedurename, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetProceduresMetaData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_procedurename As String, ByVal connectionStringName As String) As DataSet
        ' Same connection-name fallback as the other procedures here.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetProceduresMetaData")
        ' Only @RETURN_VALUE comes back; there are no InputOutput parameters in this call.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A string input is tested against Nothing instead of HasValue. Nothing sends NULL, and
        ' any other string, including one with no characters, is sent as text.
        If p_procedurename IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_procedurename", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_procedurename)
        Else
            db.AddParameter(dbCommand, "@p_procedurename", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after the branch, so it applies whichever value was added. AnsiString maps
        ' to varchar, and a name longer than 500 characters is truncated to 500 before it is sent.
        dbCommand.Parameters("@p_procedurename").Size = 500

        Try
            ' Uses the same configured timeout as the other calls.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, the Data block opens and manages the connection itself;
            ' otherwise the transaction's connection is used.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The return value replaces the caller's return_value only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' The DataSet is returned as the procedure produced it; this method adds no tables or
            ' rows.
            Return results
        Catch ex As Exception
            ' Failures propagate to the caller, with return_value unchanged when execution itself
            ' fails.
            Throw ex
        Finally
            ' The close happens only when this method owns the connection (no transaction passed)
            ' and it is still open.
            If transaction Is Nothing AndAlso Not (dbCommand.Connection) Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetQLoanToDir(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelelmentid As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection name. month and year pass
        ' through unchanged.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetQLoanToDir(Nothing, return_value, p_orgelelmentid, month, year, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetQLoanToDir(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelelmentid As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction is used; connectionStringName goes to the full overload, which falls back
        ' to the default when it is empty.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetQLoanToDir(Nothing, return_value, p_orgelelmentid, month, year, _
[error], debug, connectionStringName)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetQLoanToDir(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelelmentid As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Executes in the caller's transaction against the default configured database.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetQLoanToDir(transaction, return_value, p_orgelelmentid, month, year, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetQLoanToDir(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelelmentid As System.Nullable(Of Int32), ByVal month As System.Nullable(Of Int32), ByVal year As System.Nullable(Of Int32), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Database is chosen by connection name as in the other procedures.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameter names below, including @p_OrgElelmentID exactly as spelled, must match the
        ' procedure's declared parameters.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetQLoanToDir")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Inputs are plain Int32 values with no range check here. For example, month = 13 reaches
        ' the procedure unchanged, and Nothing for any of the three sends NULL.
        If p_orgelelmentid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElelmentID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelelmentid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElelmentID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If month.HasValue Then
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, month)
        Else
            db.AddParameter(dbCommand, "@month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If year.HasValue Then
            db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, year)
        Else
            db.AddParameter(dbCommand, "@year", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] is sent in and may be replaced by the procedure's message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Only 100 characters are reserved here, unlike the 4000 used elsewhere in this file, so a
        ' longer message from the procedure is cut to 100.
        dbCommand.Parameters("@error").Size = 100
        ' debug = Nothing sends NULL; a set value sends that bit.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Uses the same configured timeout as the other procedures here.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' The transaction, when present, supplies the connection and the commit scope.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Outputs are copied back after execution only when non-NULL; a NULL output leaves the
            ' caller's value as passed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' [error] receives at most 100 characters because of the Size set above.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            ' Failures reach the caller; ByRef arguments keep their incoming values if execution
            ' fails.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed and it is open, leaving
            ' a caller's transaction connection intact.
            If transaction Is Nothing AndAlso Not (dbCommand.Connection) Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetRBIStatementIII(ByRef return_value As System.Nullable(Of Int32), ByVal p_npaclassmasterid As System.Nullable(Of Int32), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_npacalculationdate As System.Nullable(Of DateTime), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and the default connection name; all four inputs may be
        ' Nothing.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetRBIStatementIII(Nothing, return_value, p_npaclassmasterid, p_fromaccountid, p_toaccountid, p_npacalculationdate, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetRBIStatementIII(ByRef return_value As System.Nullable(Of Int32), ByVal p_npaclassmasterid As System.Nullable(Of Int32), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_npacalculationdate As System.Nullable(Of DateTime), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' No transaction is used; an empty or Nothing connectionStringName falls back to the
        ' configured default.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetRBIStatementIII(Nothing, return_value, p_npaclassmasterid, p_fromaccountid, p_toaccountid, p_npacalculationdate, _
[error], debug, connectionStringName)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetRBIStatementIII(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_npaclassmasterid As System.Nullable(Of Int32), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_npacalculationdate As System.Nullable(Of DateTime), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Uses the caller's transaction together with the default configured database.
        Dim results As DataSet = SqlStoredProcedureExecutor.pr_x_r_GetRBIStatementIII(transaction, return_value, p_npaclassmasterid, p_fromaccountid, p_toaccountid, p_npacalculationdate, _
[error], debug, Nothing)
        Return results
    End Function

    ''' <summary>
    ''' Select records from the Table.
    ''' </summary>
    ''' <param name="return_value">RETURN_VALUE</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_x_r_GetRBIStatementIII(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_npaclassmasterid As System.Nullable(Of Int32), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_npacalculationdate As System.Nullable(Of DateTime), _
ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Connection-name fallback is the same as for the other procedures here.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetRBIStatementIII")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @p_NpaClassMasterId sends NULL when p_npaclassmasterid has no value.
        If p_npaclassmasterid.HasValue Then
            db.AddParameter(dbCommand, "@p_NpaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_npaclassmasterid)
        Else
            db.AddParameter(dbCommand, "@p_NpaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The from and to account ids are sent independently and never compared here, so a from id
        ' larger than the to id reaches the procedure unchanged, as does NULL for either bound.
        If p_fromaccountid.HasValue Then
            db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        Else
            db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_toaccountid.HasValue Then
            db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        Else
            db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_npacalculationdate = Nothing sends NULL for @p_NPACalculationDate.
        If p_npacalculationdate.HasValue Then
            db.AddParameter(dbCommand, "@p_NPACalculationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_npacalculationdate)
        Else
            db.AddParameter(dbCommand, "@p_NPACalculationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' 4000 characters are reserved for the returned message; longer text is truncated.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Uses the shared configured timeout, like every other full overload in this file.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Runs in the caller's transaction when one is given; otherwise the Data block manages
            ' the connection.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' return_value and [error] are replaced only by non-NULL results read after execution.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            ' Failures propagate to the caller, leaving the ByRef arguments as passed when
            ' execution fails.
            Throw ex
        Finally
            ' The connection is closed only when this call owns it and it is open; a supplied
            ' transaction keeps its connection.
            If transaction Is Nothing AndAlso Not (dbCommand.Connection) Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function
    #End Region
    
End Class
