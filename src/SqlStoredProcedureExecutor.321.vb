Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices
Imports AdDataAccessComponent



Partial Public Class SqlStoredProcedureExecutor


#Region " pr_x_r_getPeriodwiseOverduesStatement "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPeriodwiseOverduesStatement.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_npadefaultdate">Maps to the parameter <c>@p_NPADefaultDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@Debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPeriodwiseOverduesStatement(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_npadefaultdate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' A null or empty name selects the connection string named in configuration. Overloads
        ' that take no name pass Nothing and so always land here.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getPeriodwiseOverduesStatement")
        ' The value given for a ReturnValue parameter is never sent to the procedure. It only
        ' reserves the slot that receives the procedure's RETURN code.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing is sent as an explicit SQL NULL through DBNull.Value rather than leaving the
        ' parameter without a value.
        If p_npadefaultdate IsNot Nothing Then
            db.AddParameter(command, "@p_NPADefaultDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_npadefaultdate)
        Else
            db.AddParameter(command, "@p_NPADefaultDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's current text goes in as the input side and is read back after execution, so
        ' @error is both an input and an output.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs an explicit size to hold the text that comes back. The
        ' message returned is at most 4000 characters long.
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is read from configuration on every call. It covers the whole
            ' ExecuteDataSet, including reading all result sets.
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' With no transaction, the database object opens and closes its own connection. With
            ' one, the command runs on the transaction's connection, so the database chosen above
            ' supplies only the provider and the parameters, not the connection.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            ' Return and output values can be read only after every result set has been consumed,
            ' which ExecuteDataSet has done by this point. On DBNull, return_value keeps whatever
            ' the caller passed in.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' When the procedure leaves @error NULL, the caller's variable is not touched. A
            ' message from an earlier call stays in it unless the caller clears it before calling.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Close the connection only when this call opened it. With a caller's transaction, the
            ' connection belongs to that transaction and must stay open until the caller commits
            ' or rolls back.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

#End Region

#Region " pr_x_r_getPrioritywiseAdvances "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPrioritywiseAdvances.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_date">Maps to the parameter <c>@p_date</c> of data type <c>DateTime</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPrioritywiseAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), connectionStringName As String) As DataSet

        ' Same pattern as the other core methods: build the command, run it, copy the return code
        ' back, and return all result sets as tables of one DataSet.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' This name must match the stored procedure in the database exactly, since the command is
        ' sent as a stored procedure call.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getPrioritywiseAdvances")
        ' This slot only receives the procedure's RETURN code; the caller's incoming value is not
        ' sent.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing becomes SQL NULL, leaving the procedure to decide what a missing date means.
        If p_date IsNot Nothing Then
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, the library opens and closes the connection itself; with one,
            ' the transaction's connection is used.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            ' On DBNull, return_value keeps the caller's value, so callers should not read it as a
            ' fresh result without resetting it.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction keeps its connection open; only a connection opened for
            ' this call is closed.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs outside any transaction on the configured default connection. return_value is passed on
    ''' ByRef and receives the RETURN code.
    ''' </summary>
    Public Shared Function pr_x_r_getPrioritywiseAdvances(ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime)) As DataSet

        pr_x_r_getPrioritywiseAdvances = pr_x_r_getPrioritywiseAdvances(Nothing, return_value, p_date, Nothing)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPrioritywiseAdvances.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_date">Maps to the parameter <c>@p_date</c> of data type <c>DateTime</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPrioritywiseAdvances(ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), connectionStringName As String) As DataSet

        ' Passing Nothing as the transaction makes the core method open and close its own
        ' connection on the named database.
        pr_x_r_getPrioritywiseAdvances = pr_x_r_getPrioritywiseAdvances(Nothing, return_value, p_date, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPrioritywiseAdvances.
	''' </summary>
    ''' <param name="transaction">The <seealso cref="DbTransaction"/> to be used.</param>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_date">Maps to the parameter <c>@p_date</c> of data type <c>DateTime</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPrioritywiseAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime)) As DataSet

        ' Passing Nothing as the name selects the configured default, but execution uses the
        ' transaction's connection.
        pr_x_r_getPrioritywiseAdvances = pr_x_r_getPrioritywiseAdvances(transaction, return_value, p_date, Nothing)

    End Function

#End Region

#Region " pr_x_r_getPrioritywiseAdvancesDetailsView "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPrioritywiseAdvancesDetailsView.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_date">Maps to the parameter <c>@p_date</c> of data type <c>DateTime</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPrioritywiseAdvancesDetailsView(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), connectionStringName As String) As DataSet

        ' Resolves the connection the same way as the other core methods: an empty name means the
        ' configured default.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getPrioritywiseAdvancesDetailsView")
        ' Receives the RETURN code only after the result sets have been read.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date IsNot Nothing Then
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' With a transaction, the command joins the caller's connection and the caller owns
            ' commit, rollback and closing.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            ' A DBNull return leaves the caller's return_value as it was.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was given, because a
            ' transaction's connection must outlive this call.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction and the default connection, so the connection is opened and closed within
    ''' this call.
    ''' </summary>
    Public Shared Function pr_x_r_getPrioritywiseAdvancesDetailsView(ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime)) As DataSet

        pr_x_r_getPrioritywiseAdvancesDetailsView = pr_x_r_getPrioritywiseAdvancesDetailsView(Nothing, return_value, p_date, Nothing)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPrioritywiseAdvancesDetailsView.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_date">Maps to the parameter <c>@p_date</c> of data type <c>DateTime</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPrioritywiseAdvancesDetailsView(ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime), connectionStringName As String) As DataSet

        ' The connection is opened for this call on the named database and closed before
        ' returning.
        pr_x_r_getPrioritywiseAdvancesDetailsView = pr_x_r_getPrioritywiseAdvancesDetailsView(Nothing, return_value, p_date, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPrioritywiseAdvancesDetailsView.
	''' </summary>
    ''' <param name="transaction">The <seealso cref="DbTransaction"/> to be used.</param>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_date">Maps to the parameter <c>@p_date</c> of data type <c>DateTime</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPrioritywiseAdvancesDetailsView(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_date As System.Nullable(Of DateTime)) As DataSet

        ' The caller keeps ownership of the transaction and its connection.
        pr_x_r_getPrioritywiseAdvancesDetailsView = pr_x_r_getPrioritywiseAdvancesDetailsView(transaction, return_value, p_date, Nothing)

    End Function

#End Region

#Region " pr_x_r_getProfitLossSummary "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getProfitLossSummary.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_fromdate">Maps to the parameter <c>@p_fromDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_todate">Maps to the parameter <c>@p_toDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_accountheadids">Maps to the parameter <c>@p_accountHeadIds</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="p_orgelementid">Maps to the parameter <c>@p_orgElementId</c> of data type <c>Int32</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getProfitLossSummary(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_fromdate As System.Nullable(Of DateTime), p_todate As System.Nullable(Of DateTime), p_accountheadids As String, p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Both ByRef arguments, return_value and error, are written only when the procedure
        ' returns non-NULL values for them.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getProfitLossSummary")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Either bound of the range may be Nothing. Each NULL bound is passed through, and its
        ' meaning is left to the procedure.
        If p_fromdate IsNot Nothing Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate IsNot Nothing Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only Nothing becomes NULL. An empty string is sent as an empty string.
        If p_accountheadids IsNot Nothing Then
            db.AddParameter(command, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadids)
        Else
            db.AddParameter(command, "@p_accountHeadIds", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This is set after both branches, so it also applies when NULL is sent. A list longer
        ' than 8000 characters is cut to that length before it is sent.
        command.Parameters("@p_accountHeadIds").Size = 8000
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the other inputs, error is passed as it stands and read back afterwards.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' This must be large enough for the returned message; longer text comes back cut to 4000
        ' characters.
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' The caller's transaction, when given, decides which connection runs the procedure.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' A NULL @error leaves the caller's string untouched, so earlier text can remain.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open under a caller's transaction so later commands in that
            ' transaction can still use it.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Both return_value and error are passed on ByRef, so the caller sees what the procedure sends
    ''' back.
    ''' </summary>
    Public Shared Function pr_x_r_getProfitLossSummary(ByRef return_value As System.Nullable(Of Int32), p_fromdate As System.Nullable(Of DateTime), p_todate As System.Nullable(Of DateTime), p_accountheadids As String, p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        pr_x_r_getProfitLossSummary = pr_x_r_getProfitLossSummary(Nothing, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getProfitLossSummary.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_fromdate">Maps to the parameter <c>@p_fromDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_todate">Maps to the parameter <c>@p_toDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_accountheadids">Maps to the parameter <c>@p_accountHeadIds</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="p_orgelementid">Maps to the parameter <c>@p_orgElementId</c> of data type <c>Int32</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getProfitLossSummary(ByRef return_value As System.Nullable(Of Int32), p_fromdate As System.Nullable(Of DateTime), p_todate As System.Nullable(Of DateTime), p_accountheadids As String, p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' Runs without a transaction on the named database. An empty name falls back to the
        ' configured default.
        pr_x_r_getProfitLossSummary = pr_x_r_getProfitLossSummary(Nothing, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getProfitLossSummary.
	''' </summary>
    ''' <param name="transaction">The <seealso cref="DbTransaction"/> to be used.</param>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_fromdate">Maps to the parameter <c>@p_fromDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_todate">Maps to the parameter <c>@p_toDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_accountheadids">Maps to the parameter <c>@p_accountHeadIds</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="p_orgelementid">Maps to the parameter <c>@p_orgElementId</c> of data type <c>Int32</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getProfitLossSummary(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_fromdate As System.Nullable(Of DateTime), p_todate As System.Nullable(Of DateTime), p_accountheadids As String, p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' The transaction's connection is used and left open for the caller.
        pr_x_r_getProfitLossSummary = pr_x_r_getProfitLossSummary(transaction, return_value, p_fromdate, p_todate, p_accountheadids, p_orgelementid, [error], debug, Nothing)

    End Function

#End Region

#Region " pr_x_r_getPurposeWiseAnalysisOfAdvances "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseAnalysisOfAdvances.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_orgelementid">Maps to the parameter <c>@p_OrgElementId</c> of data type <c>Int32</c>.</param>
    ''' <param name="p_dividingvalue">Maps to the parameter <c>@p_DividingValue</c> of data type <c>Currency</c>.</param>
    ''' <param name="p_outlastfinancialyeardate">Maps to the parameter <c>@p_OutLastFinancialYearDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseAnalysisOfAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), p_orgelementid As System.Nullable(Of Int32), p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outlastfinancialyeardate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' return_value and p_outlastfinancialyeardate are both ByRef and are replaced only by
        ' non-NULL values from the procedure.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getPurposeWiseAnalysisOfAdvances")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_asondate IsNot Nothing Then
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Nothing sends NULL for the organisation element, and the procedure decides what that
        ' means.
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_dividingvalue IsNot Nothing Then
            ' DbType.Currency maps the decimal to the money type, which keeps four decimal places.
            db.AddParameter(command, "@p_DividingValue", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_dividingvalue)
        Else
            db.AddParameter(command, "@p_DividingValue", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's date goes in as the input side. It is replaced only if the procedure hands
        ' back a non-NULL date.
        db.AddParameter(command, "@p_OutLastFinancialYearDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outlastfinancialyeardate)
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, the connection is opened for this call and closed in Finally.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is copied back only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' A NULL output leaves the caller's date unchanged, so a date from an earlier call can
            ' survive into this one.
            If Not IsDBNull(db.GetParameterValue(command, "@p_OutLastFinancialYearDate")) Then
                p_outlastfinancialyeardate = CType(db.GetParameterValue(command, "@p_OutLastFinancialYearDate"), System.Nullable(Of DateTime))
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owns it, that is, when no transaction
            ' was supplied.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' p_outlastfinancialyeardate is passed on ByRef, so the caller receives the date the procedure
    ''' returns.
    ''' </summary>
    Public Shared Function pr_x_r_getPurposeWiseAnalysisOfAdvances(ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), p_orgelementid As System.Nullable(Of Int32), p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outlastfinancialyeardate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean)) As DataSet

        pr_x_r_getPurposeWiseAnalysisOfAdvances = pr_x_r_getPurposeWiseAnalysisOfAdvances(Nothing, return_value, p_asondate, p_orgelementid, p_dividingvalue, p_outlastfinancialyeardate, debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseAnalysisOfAdvances.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_orgelementid">Maps to the parameter <c>@p_OrgElementId</c> of data type <c>Int32</c>.</param>
    ''' <param name="p_dividingvalue">Maps to the parameter <c>@p_DividingValue</c> of data type <c>Currency</c>.</param>
    ''' <param name="p_outlastfinancialyeardate">Maps to the parameter <c>@p_OutLastFinancialYearDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseAnalysisOfAdvances(ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), p_orgelementid As System.Nullable(Of Int32), p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outlastfinancialyeardate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' No transaction is used, so the connection is closed before this returns.
        pr_x_r_getPurposeWiseAnalysisOfAdvances = pr_x_r_getPurposeWiseAnalysisOfAdvances(Nothing, return_value, p_asondate, p_orgelementid, p_dividingvalue, p_outlastfinancialyeardate, debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseAnalysisOfAdvances.
	''' </summary>
    ''' <param name="transaction">The <seealso cref="DbTransaction"/> to be used.</param>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="p_orgelementid">Maps to the parameter <c>@p_OrgElementId</c> of data type <c>Int32</c>.</param>
    ''' <param name="p_dividingvalue">Maps to the parameter <c>@p_DividingValue</c> of data type <c>Currency</c>.</param>
    ''' <param name="p_outlastfinancialyeardate">Maps to the parameter <c>@p_OutLastFinancialYearDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseAnalysisOfAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), p_orgelementid As System.Nullable(Of Int32), p_dividingvalue As System.Nullable(Of Decimal), ByRef p_outlastfinancialyeardate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean)) As DataSet

        ' The default connection name is passed on, but the transaction's own connection runs the
        ' command.
        pr_x_r_getPurposeWiseAnalysisOfAdvances = pr_x_r_getPurposeWiseAnalysisOfAdvances(transaction, return_value, p_asondate, p_orgelementid, p_dividingvalue, p_outlastfinancialyeardate, debug, Nothing)

    End Function

#End Region

#Region " pr_x_r_getPurposeWiseClassification "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseClassification.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseClassification(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' error is sent in as well as read back, and is replaced only when the procedure returns a
        ' non-NULL message.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getPurposeWiseClassification")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_asondate IsNot Nothing Then
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's text is sent as the input side of @error.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string needs an explicit size; at most 4000 characters come back.
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            ' A NULL result leaves the caller's earlier message in place.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is left open for the caller to finish the transaction.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' error is passed on ByRef, so the caller receives the procedure's message when it is not
    ''' NULL.
    ''' </summary>
    Public Shared Function pr_x_r_getPurposeWiseClassification(ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        pr_x_r_getPurposeWiseClassification = pr_x_r_getPurposeWiseClassification(Nothing, return_value, p_asondate, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseClassification.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseClassification(ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' The named database is used without a transaction.
        pr_x_r_getPurposeWiseClassification = pr_x_r_getPurposeWiseClassification(Nothing, return_value, p_asondate, [error], debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseClassification.
	''' </summary>
    ''' <param name="transaction">The <seealso cref="DbTransaction"/> to be used.</param>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="error">Maps to the parameter <c>@error</c> of data type <c>AnsiString</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseClassification(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet

        ' The caller owns the transaction; its connection stays open after this call.
        pr_x_r_getPurposeWiseClassification = pr_x_r_getPurposeWiseClassification(transaction, return_value, p_asondate, [error], debug, Nothing)

    End Function

#End Region

#Region " pr_x_r_getPurposeWiseClassificationOfAdvances "

    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseClassificationOfAdvances.
    ''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseClassificationOfAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_r_getPurposeWiseClassificationOfAdvances")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_asondate IsNot Nothing Then
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(command, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            command.CommandTimeout = Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If

            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = System.Data.ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards with no transaction and the configured default connection; return_value is passed
    ''' on ByRef.
    ''' </summary>
    Public Shared Function pr_x_r_getPurposeWiseClassificationOfAdvances(ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean)) As DataSet

        pr_x_r_getPurposeWiseClassificationOfAdvances = pr_x_r_getPurposeWiseClassificationOfAdvances(Nothing, return_value, p_asondate, debug, Nothing)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseClassificationOfAdvances.
	''' </summary>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseClassificationOfAdvances(ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' No transaction; an empty name falls back to the configured default.
        pr_x_r_getPurposeWiseClassificationOfAdvances = pr_x_r_getPurposeWiseClassificationOfAdvances(Nothing, return_value, p_asondate, debug, connectionStringName)

    End Function


    ''' <summary>
    ''' Gets the <seealso cref="DataSet"/> by executing the procedure pr_x_r_getPurposeWiseClassificationOfAdvances.
	''' </summary>
    ''' <param name="transaction">The <seealso cref="DbTransaction"/> to be used.</param>
    ''' <param name="return_value">Represents the <c>Nullable&lt;Int32&gt;</c> return value.</param>
    ''' <param name="p_asondate">Maps to the parameter <c>@p_asOnDate</c> of data type <c>DateTime</c>.</param>
    ''' <param name="debug">Maps to the parameter <c>@debug</c> of data type <c>Boolean</c>.</param>
    ''' <returns>DataSet;</returns>
    Public Shared Function pr_x_r_getPurposeWiseClassificationOfAdvances(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_asondate As System.Nullable(Of DateTime), debug As System.Nullable(Of Boolean)) As DataSet

        ' The transaction's connection runs the procedure and is left open for the caller.
        pr_x_r_getPurposeWiseClassificationOfAdvances = pr_x_r_getPurposeWiseClassificationOfAdvances(transaction, return_value, p_asondate, debug, Nothing)

    End Function

#End Region

End Class
