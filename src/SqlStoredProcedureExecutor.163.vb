' Runs a set of reporting stored procedures, a profit-and-loss template report and several
' ratio-formula queries, and hands each one's results back as a DataSet. Each procedure has a
' group of overloads that differ only in whether a transaction and a connection string name are
' given. The shorter overloads pass Nothing for whatever they omit to the fullest overload. That
' overload picks a Database, binds every argument as a named parameter with Nothing sent as
' DBNull, and executes inside or outside the caller's transaction. It then copies the return code
' and output strings back into the ByRef arguments and closes the command's connection only when
' it has no transaction.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_r_GetProfitAndLossTemplateReport"

    ''' <summary>
    ''' Passes Nothing as the connection string name, so the configured default database is used. No
    ''' overload here omits the transaction, so callers pass Nothing as transaction to run the
    ''' report on its own.
    ''' </summary>
    Public Shared Function pr_r_GetProfitAndLossTemplateReport(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByVal p_showclosingzerobalance As System.Nullable(Of Boolean), ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet

        Return pr_r_GetProfitAndLossTemplateReport(transaction, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' This is the implementation for the report, and the overload at the start of the region ends
    ''' up here. The ByRef arguments return_value and [error] are only overwritten when the
    ''' procedure hands back non-NULL values.
    ''' </summary>
    Public Shared Function pr_r_GetProfitAndLossTemplateReport(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByVal p_showclosingzerobalance As System.Nullable(Of Boolean), ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        ' A null name and an empty name behave the same way, both falling back to
        ' ConfigManager.ConnectionStringName. Any other string is passed to DatabaseFactory as a
        ' configured connection name.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is built as a stored procedure call, so the parameters below are matched by
        ' name against this procedure's declaration and must be spelled as the procedure declares
        ' them.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_r_GetProfitAndLossTemplateReport")
        ' With ReturnValue direction, the value passed in from return_value is not sent to the
        ' procedure. After execution this parameter holds the integer the procedure RETURNs.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Every nullable input follows this pattern: a value is sent with the declared DbType, and
        ' Nothing becomes DBNull.Value so the procedure sees SQL NULL. For example,
        ' p_userdefinedtemplateid = Nothing yields @p_UserDefinedTemplateId = NULL rather than 0.
        If p_userdefinedtemplateid.HasValue Then
            db.AddParameter(dbCommand, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userdefinedtemplateid)
        Else
            db.AddParameter(dbCommand, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Both dates go out as DbType.DateTime. A missing bound is sent as NULL, and how an
        ' open-ended range is treated is left to the procedure.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' For these two flags, Nothing is not the same as False: Nothing sends NULL, while False
        ' sends an explicit false bit.
        If p_displayallheads.HasValue Then
            db.AddParameter(dbCommand, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_displayallheads)
        Else
            db.AddParameter(dbCommand, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_showclosingzerobalance.HasValue Then
            db.AddParameter(dbCommand, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showclosingzerobalance)
        Else
            db.AddParameter(dbCommand, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is both sent and returned, so whatever text the caller already holds in [error]
        ' reaches the procedure and may be replaced by its message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs a Size to reserve room for the returned text.
        ' Text read back through @error is limited to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from configuration on every call, so a configuration change
            ' applies to the next execution without any cached value.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultValue As System.Data.DataSet
            ' Without a transaction, the Database object obtains and manages a connection itself.
            ' With a transaction, the command runs on that transaction's connection, which must
            ' belong to the same database as db.
            If (transaction Is Nothing) Then
                resultValue = db.ExecuteDataSet(dbCommand)
            Else
                resultValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, because SQL Server sends them at the end of the results. Option Strict
            ' Off lets the Object from GetParameterValue be assigned to the Nullable(Of Integer)
            ' directly.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' The IsDBNull guard keeps the caller's value when the procedure leaves @error NULL.
            ' For example, a caller passing "" still sees "" afterwards.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return resultValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' A connection attached to a caller's transaction belongs to that caller and must stay
            ' open for its later commands, so it is only closed here when no transaction was
            ' passed. The Nothing and Open checks skip connections that were never set or are
            ' already closed.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_r_GetRatioFormula"

    ''' <summary>
    ''' The four overloads cover each combination of with or without a transaction and with or
    ''' without a connection name. Anything left out is passed on as Nothing, and all four reach the
    ''' implementation that takes both.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormula( _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulaid As System.Nullable(Of Integer), ByVal balancetypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormula(Nothing, return_value, ratioformulaid, balancetypeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs outside any transaction against the named connection, or against the configured default
    ''' when the name is null or empty.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormula( _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulaid As System.Nullable(Of Integer), ByVal balancetypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormula(Nothing, return_value, ratioformulaid, balancetypeid, return_query, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the given transaction, or standalone when transaction is Nothing, against the
    ''' configured default database.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormula(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulaid As System.Nullable(Of Integer), ByVal balancetypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormula(transaction, return_value, ratioformulaid, balancetypeid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetRatioFormula(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulaid As System.Nullable(Of Integer), ByVal balancetypeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        ' Database resolution is the same as in the report: a null or empty name falls back to the
        ' configured default connection.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_r_GetRatioFormula")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Both ids are sent as NULL when Nothing, so a caller can leave either filter unset
        ' without inventing a sentinel number.
        If ratioformulaid.HasValue Then
            db.AddParameter(dbCommand, "@RatioFormulaId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ratioformulaid)
        Else
            db.AddParameter(dbCommand, "@RatioFormulaId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If balancetypeid.HasValue Then
            db.AddParameter(dbCommand, "@BalanceTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, balancetypeid)
        Else
            db.AddParameter(dbCommand, "@BalanceTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @Return_Query is an InputOutput parameter, so the caller's current return_query is sent
        ' in. Returned text is limited to 4000 characters, the same as @error.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultValue As System.Data.DataSet
            ' Transaction handling matches the report: the caller's transaction is used when
            ' given, otherwise the Database manages the connection.
            If (transaction Is Nothing) Then
                resultValue = db.ExecuteDataSet(dbCommand)
            Else
                resultValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' return_query, like return_value and [error], is replaced only when the procedure
            ' returns a non-NULL value. Otherwise the caller's original string survives unchanged.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return resultValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied, leaving a caller's
            ' transaction usable for further commands.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_r_GetRatioFormulaBuilder"

    ''' <summary>
    ''' This group has the same four-overload arrangement as the one above, keyed by a single
    ''' ratioformulabuilderid. Every form ends in the overload that takes both a transaction and a
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaBuilder( _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormulaBuilder(Nothing, return_value, ratioformulabuilderid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetRatioFormulaBuilder( _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormulaBuilder(Nothing, return_value, ratioformulabuilderid, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_r_GetRatioFormulaBuilder(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormulaBuilder(transaction, return_value, ratioformulabuilderid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetRatioFormulaBuilder(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This is the only place the procedure name appears, so the command and its parameter list
        ' must stay in step with that procedure's declaration.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_r_GetRatioFormulaBuilder")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If ratioformulabuilderid.HasValue Then
            db.AddParameter(dbCommand, "@RatioFormulaBuilderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ratioformulabuilderid)
        Else
            db.AddParameter(dbCommand, "@RatioFormulaBuilderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's return_query goes in as the initial value of @Return_Query. A value longer
        ' than 4000 characters cannot be returned in full.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultValue As System.Data.DataSet
            If (transaction Is Nothing) Then
                resultValue = db.ExecuteDataSet(dbCommand)
            Else
                resultValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' A NULL @Return_Query leaves return_query as the caller passed it, so callers should
            ' not take an unchanged string as proof that the procedure produced no query.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return resultValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The Finally block runs after success and after a rethrown exception, so a connection
            ' opened without a transaction is closed on both paths.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_r_GetRatioFormulaBuilderChild"

    ''' <summary>
    ''' These overloads mirror the builder group above, with the same parameters and the same
    ''' forwarding of Nothing. Only the procedure they call differs.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaBuilderChild( _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormulaBuilderChild(Nothing, return_value, ratioformulabuilderid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetRatioFormulaBuilderChild( _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormulaBuilderChild(Nothing, return_value, ratioformulabuilderid, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_r_GetRatioFormulaBuilderChild(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        Return pr_r_GetRatioFormulaBuilderChild(transaction, return_value, ratioformulabuilderid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This implementation is parameter for parameter the same as the builder implementation, and
    ''' the two differ only in the procedure name given to GetStoredProcCommand.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaBuilderChild(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal ratioformulabuilderid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The single id below is sent as NULL when Nothing, exactly as in the builder call.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_r_GetRatioFormulaBuilderChild")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If ratioformulabuilderid.HasValue Then
            db.AddParameter(dbCommand, "@RatioFormulaBuilderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ratioformulabuilderid)
        Else
            db.AddParameter(dbCommand, "@RatioFormulaBuilderId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This follows the same InputOutput handling as the builder: the initial value comes from
        ' return_query and the returned text is capped at 4000 characters.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim resultValue As System.Data.DataSet
            If (transaction Is Nothing) Then
                resultValue = db.ExecuteDataSet(dbCommand)
            Else
                resultValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' The copy-back rules are unchanged: each ByRef output is overwritten only when the
            ' procedure returns a non-NULL value.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return resultValue
        Catch ex As System.Exception
            Throw ex
        Finally
            ' The close is skipped whenever a transaction was given, since that connection stays
            ' under the caller's control.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_r_GetRatioFormulaData"

    ''' <summary>
    ''' These overloads take an organisation element, a date range and a group code id, plus the
    ''' same return, query, error and debug arguments as the other ratio calls. Each one passes its
    ''' arguments in that order to the overload that also takes a transaction and a connection name.
    ''' </summary>
    Public Shared Function pr_r_GetRatioFormulaData( _
ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal groupcodeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        ' Nothing for both the transaction and the connection name means a standalone call against
        ' the configured default database.
        Return pr_r_GetRatioFormulaData(Nothing, return_value, orgelementid, fromdate, todate, groupcodeid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_r_GetRatioFormulaData( _
ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal groupcodeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
 ByVal connectionStringName As String _
        ) As System.Data.DataSet
        ' Runs with no transaction, against the named connection or the default one when the name
        ' is null or empty.
        Return pr_r_GetRatioFormulaData(Nothing, return_value, orgelementid, fromdate, todate, groupcodeid, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_r_GetRatioFormulaData(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), ByVal orgelementid As System.Nullable(Of Integer), ByVal fromdate As System.Nullable(Of Date), ByVal todate As System.Nullable(Of Date), ByVal groupcodeid As System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet
        ' Runs on the caller's transaction with the default connection name. ByRef return_value,
        ' return_query and [error] are passed straight through, so any values written back reach
        ' the caller.
        Return pr_r_GetRatioFormulaData(transaction, return_value, orgelementid, fromdate, todate, groupcodeid, return_query, [error], debug, Nothing)
    End Function

#End Region

End Class
