Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Public Methods"
    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLAPCScheduleId] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loanannexid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLAPCScheduleId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs pr_p_GetLAPCScheduleId and returns a DataSet with one table per result set.
        ' return_value and [error] are written back only when the procedure sets them.
        ' Database exceptions reach the caller, and the connection is released only when no
        ' transaction was given.
        Dim db As Database
        ' A null or empty name falls back to the configured default connection string. Every
        ' shorter overload passes Nothing here, so they all reach that one database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetLAPCScheduleId")
        ' @RETURN_VALUE receives the procedure's integer RETURN status. It must keep the
        ' ReturnValue direction for the provider to fill it.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_loanannexid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_loanannexid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanannexid)
        Else
            ' Nothing is turned into DBNull.Value so the procedure receives SQL NULL. A
            ' parameter whose value is Nothing is treated as absent, and the procedure would
            ' then use its own default or fail for a missing argument.
            db.AddParameter(dbCommand, "@p_loanannexid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size. Without one, the provider sizes it from the
        ' input value, and a short or missing input would cut off or reject the returned text.
        ' 4000 is the longest message the procedure can hand back through this parameter.
        dbCommand.Parameters("@error").Size = 4000
        ' A missing debug flag is sent as NULL, not as False, so the procedure decides what
        ' NULL means.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set before execution, so every call uses the configured value
            ' rather than the provider default.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                ' Without a transaction, the library opens a connection just for this call.
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                ' Under a transaction, the command is bound to the transaction's connection.
                ' The connection string chosen above then picks only the provider, not the
                ' connection that is used.
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are filled in only after every result set has been
            ' read. ExecuteDataSet reads them all into the DataSet first, so these reads must
            ' stay after the execute call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' When the procedure yields no return status, return_value keeps what the
                ' caller passed. The value sent in is never used by the procedure, because the
                ' parameter direction is ReturnValue.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, whatever text the caller passed in stays in
            ' [error]. A reused variable can therefore still hold an earlier message, so clear
            ' it before the call when the result matters.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this call owns it. With a transaction,
            ' the command runs on the transaction's connection, and closing it would end the
            ' caller's unit of work before it commits or rolls back. The caller stays
            ' responsible for that connection.
            If transaction Is Nothing Then
                ' The library may leave the command without a connection or with one already
                ' closed. Each condition is checked before Close is called.
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCACommitteeId] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypecode">Input parameter with data type :System.String(SizeUnits.Byte,50)</param>
    ''' <param name="p_employeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCACommitteeId(ByRef return_value As Nullable(Of Integer), p_appraisaltypecode As String, p_employeeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' The shortest form runs outside any transaction on the default connection string.
        Return pr_p_GetLCACommitteeId(Nothing, return_value, p_appraisaltypecode, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCACommitteeId] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypecode">Input parameter with data type :System.String(SizeUnits.Byte,50)</param>
    ''' <param name="p_employeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCACommitteeId(ByRef return_value As Nullable(Of Integer), p_appraisaltypecode As String, p_employeeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' Runs outside any transaction on the named connection string. Nothing or empty falls
        ' back to the default.
        Return pr_p_GetLCACommitteeId(Nothing, return_value, p_appraisaltypecode, p_employeeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCACommitteeId] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypecode">Input parameter with data type :System.String(SizeUnits.Byte,50)</param>
    ''' <param name="p_employeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCACommitteeId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_appraisaltypecode As String, p_employeeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction. The connection string name is left Nothing, so the
        ' default provider is used.
        Return pr_p_GetLCACommitteeId(transaction, return_value, p_appraisaltypecode, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCACommitteeId] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypecode">Input parameter with data type :System.String(SizeUnits.Byte,50)</param>
    ''' <param name="p_employeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCACommitteeId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_appraisaltypecode As String, p_employeeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs pr_p_GetLCACommitteeId for an appraisal type code and an employee. It follows
        ' the same rules as the other calls here: NULL for missing inputs, outputs read after
        ' the data, and the connection closed only outside a transaction.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetLCACommitteeId")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The code is a String, so it is tested against Nothing rather than HasValue. An empty
        ' string is still sent as an empty value, not as NULL.
        If p_appraisaltypecode IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_appraisalTypecode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_appraisaltypecode)
        Else
            db.AddParameter(dbCommand, "@p_appraisalTypecode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after either branch, so it applies to a NULL value as well. 50 is
        ' the declared length of this argument, so a longer code does not fit.
        dbCommand.Parameters("@p_appraisalTypecode").Size = 50
        If p_employeeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' The error text is copied back only when the procedure returns a non-NULL value.
            ' Otherwise the caller's input stays in place.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Outside a transaction, this call owns the connection and closes it even when
            ' execution threw. Inside one, the connection is left open for the caller.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCStatus] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_committeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCStatus(ByRef return_value As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), p_committeeid As Nullable(Of Integer), p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' No transaction, default connection string.
        Return pr_p_GetLCStatus(Nothing, return_value, p_loancaseid, p_committeeid, p_appraisaltypeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCStatus] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_committeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCStatus(ByRef return_value As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), p_committeeid As Nullable(Of Integer), p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' No transaction, named connection string, with Nothing or empty falling back to the
        ' default.
        Return pr_p_GetLCStatus(Nothing, return_value, p_loancaseid, p_committeeid, p_appraisaltypeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCStatus] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_committeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCStatus(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), p_committeeid As Nullable(Of Integer), p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' Inside the caller's transaction, default connection string.
        Return pr_p_GetLCStatus(transaction, return_value, p_loancaseid, p_committeeid, p_appraisaltypeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLCStatus] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_committeeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_appraisaltypeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLCStatus(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), p_committeeid As Nullable(Of Integer), p_appraisaltypeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs pr_p_GetLCStatus for a loan case, committee and appraisal type. Each of the
        ' three IDs may be missing independently, and each missing one reaches the procedure
        ' as NULL.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetLCStatus")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The three ID checks are separate, so any mix of given and missing IDs is sent
        ' exactly as passed.
        If p_loancaseid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(dbCommand, "@p_LoanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_committeeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_committeeid)
        Else
            db.AddParameter(dbCommand, "@p_CommitteeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_appraisaltypeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_AppraisalTypeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_appraisaltypeid)
        Else
            db.AddParameter(dbCommand, "@p_AppraisalTypeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is both input and output. The caller's text goes in, and the procedure's text
        ' replaces it only when the result is not NULL.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' This is read after the DataSet is filled, for the same reason as the other
            ' calls: output values exist only once every result set has been consumed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' When a transaction was given, the connection is left open for the caller to
            ' commit or roll back.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLPTreeView] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loanpurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLPTreeView(ByRef return_value As Nullable(Of Integer), p_loanpurposeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' No transaction, default connection string.
        Return pr_p_GetLPTreeView(Nothing, return_value, p_loanpurposeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLPTreeView] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loanpurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLPTreeView(ByRef return_value As Nullable(Of Integer), p_loanpurposeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' No transaction, named connection string.
        Return pr_p_GetLPTreeView(Nothing, return_value, p_loanpurposeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLPTreeView] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loanpurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLPTreeView(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanpurposeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' Inside the caller's transaction, default connection string.
        Return pr_p_GetLPTreeView(transaction, return_value, p_loanpurposeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLPTreeView] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loanpurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLPTreeView(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanpurposeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs pr_p_GetLPTreeView for one loan purpose ID and returns its result sets as a
        ' DataSet.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetLPTreeView")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing ID is sent as NULL rather than omitted, so the procedure always receives
        ' the argument.
        If p_loanpurposeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_LoanPurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanpurposeid)
        Else
            db.AddParameter(dbCommand, "@p_LoanPurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This size must be set after the parameter is added, because the lookup by name fails
        ' if the parameter does not exist yet.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value changes only when the procedure returns a status. A caller checking
            ' it should set it to Nothing first.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped under a transaction so that later calls in the same
            ' transaction can still use the connection.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetListOfAnnex] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_level">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_schemepurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetListOfAnnex(ByRef return_value As Nullable(Of Integer), p_level As Nullable(Of Integer), p_schemepurposeid As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' No transaction, default connection string.
        Return pr_p_GetListOfAnnex(Nothing, return_value, p_level, p_schemepurposeid, p_loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetListOfAnnex] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_level">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_schemepurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetListOfAnnex(ByRef return_value As Nullable(Of Integer), p_level As Nullable(Of Integer), p_schemepurposeid As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' No transaction, named connection string.
        Return pr_p_GetListOfAnnex(Nothing, return_value, p_level, p_schemepurposeid, p_loancaseid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetListOfAnnex] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_level">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_schemepurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetListOfAnnex(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_level As Nullable(Of Integer), p_schemepurposeid As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' Inside the caller's transaction, default connection string.
        Return pr_p_GetListOfAnnex(transaction, return_value, p_level, p_schemepurposeid, p_loancaseid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetListOfAnnex] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_level">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_schemepurposeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="p_loancaseid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetListOfAnnex(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_level As Nullable(Of Integer), p_schemepurposeid As Nullable(Of Integer), p_loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs pr_p_GetListOfAnnex for a level, a scheme purpose and a loan case. Any of the
        ' three may be missing and is then sent as NULL.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetListOfAnnex")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_level is passed through unchecked, so range rules, if any, belong to the
        ' procedure.
        If p_level.HasValue = True Then
            db.AddParameter(dbCommand, "@p_level", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_level)
        Else
            db.AddParameter(dbCommand, "@p_level", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_schemepurposeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemepurposeid)
        Else
            db.AddParameter(dbCommand, "@p_SchemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_loancaseid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loancaseid)
        Else
            db.AddParameter(dbCommand, "@p_loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] value is sent in as the starting content of @error.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return and error values are read only after ExecuteDataSet has returned, once
            ' all result sets have been read.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call opened is closed here. A transaction's connection
            ' stays with its owner.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLoadSchemeContributors] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="schemeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLoadSchemeContributors(ByRef return_value As Nullable(Of Integer), schemeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' No transaction, default connection string.
        Return pr_p_GetLoadSchemeContributors(Nothing, return_value, schemeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLoadSchemeContributors] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="schemeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLoadSchemeContributors(ByRef return_value As Nullable(Of Integer), schemeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        ' No transaction, named connection string.
        Return pr_p_GetLoadSchemeContributors(Nothing, return_value, schemeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLoadSchemeContributors] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="schemeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLoadSchemeContributors(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), schemeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        ' Inside the caller's transaction, default connection string.
        Return pr_p_GetLoadSchemeContributors(transaction, return_value, schemeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Execute Stored Procedure [dbo].[pr_p_GetLoadSchemeContributors] and return DataSet
    ''' </summary>
    ''' <param name="return_value">Return parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="schemeid">Input parameter with data type :System.Nullable(Of Integer)</param>
    ''' <param name="error">Input-Output parameter with data type :System.String(SizeUnits.Byte,4000)</param>
    ''' <param name="debug">Input parameter with data type :System.Nullable(Of Boolean)</param>
    Public Shared Function pr_p_GetLoadSchemeContributors(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), schemeid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs pr_p_GetLoadSchemeContributors for one scheme ID and returns the result sets as
        ' a DataSet.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetLoadSchemeContributors")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing scheme ID reaches the procedure as NULL, not as zero.
        If schemeid.HasValue = True Then
            db.AddParameter(dbCommand, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemeid)
        Else
            db.AddParameter(dbCommand, "@schemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This is the same 4000 bound on the returned error text as in the other calls.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(dbCommand)
            Else
                dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' If the procedure returns no status, the caller's return_value is left as it was.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Under a transaction, the caller's connection stays open. Otherwise, the
            ' connection is closed here even after a failure.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

#End Region

End Class
