' Wraps a set of stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. Most procedures get a family of overloads: the shorter ones pass Nothing for
' the transaction and/or connection string name and forward to the fullest form, which does the
' work. That form gets a Database from DatabaseFactory and builds the stored-procedure command
' with a return-value parameter, the procedure's inputs, an in/out @error string and a debug flag.
' It runs the command inside or outside the caller's transaction, then copies the return value and
' error text back through ByRef arguments. Nothing is kept between calls, since each working call
' builds its own Database and command.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function pr_b_GetNPAClassMasterName(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' A null or empty name falls back to the configured default, so Nothing and "" behave the
        ' same. Any other name must exist in the application's connection string configuration, or
        ' CreateDatabase fails before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text must match the procedure name in the database exactly, because the command type
        ' is stored procedure and the name is sent as is.
        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetNPAClassMasterName")

        ' The incoming return_value is handed over only to fill the parameter slot. A
        ' ReturnValue-direction parameter is never sent to the server, so the caller's value has
        ' no effect and is only overwritten after execution.
        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error is in/out, so whatever text the caller passes is sent in and may be replaced by
        ' the procedure's message.
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit size so ADO.NET can allocate room for
        ' the returned text. Without it, execution raises an invalid-size error, and a longer
        ' message would be cut at 4000 characters.
        sqlCommand.Parameters("@error").Size = 4000

        ' A Nothing debug flag is sent as SQL NULL through DBNull.Value, because a Nothing
        ' nullable cannot be passed as a parameter value directly. The parameter is spelled @Debug
        ' here, matching what this procedure expects.
        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from shared configuration, so one setting governs every procedure
            ' in this class rather than the provider default.
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            ' Without a transaction, Enterprise Library opens a connection just for this call.
            ' With one, the command joins the transaction's own connection, so it sees uncommitted
            ' work done earlier in the same transaction.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(sqlCommand)
            Else
                dataSetValue = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            ' Output values are readable only after ExecuteDataSet has finished. The DBNull check
            ' leaves the caller's ByRef variable untouched when the procedure returns NULL. For
            ' example, a procedure that returns 0 sets return_value to 0, while a NULL keeps
            ' whatever the caller passed.
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                ' The Object result is narrowed to Int32? by implicit conversion, which compiles
                ' only with Option Strict Off.
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If
            ' The DataSet holds one table per result set the procedure produced, in the order they
            ' were returned.
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' given. A transaction's connection must stay open so the caller can commit or roll
            ' back. The null check covers failures that happen before any connection was attached
            ' to the command.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Shortest form: no transaction and the default connection string. The shorter overloads
    ''' differ only in which of those two they fill with Nothing before forwarding to the full form.
    ''' </summary>
    Public Shared Function pr_b_GetNewBalance(ByRef return_value As Int32?, ByVal p_trno As Int32?, ByVal p_rptnum As Byte?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetNewBalance(Nothing, return_value, p_trno, p_rptnum, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Uses the named connection string but no transaction.
    ''' </summary>
    Public Shared Function pr_b_GetNewBalance(ByRef return_value As Int32?, ByVal p_trno As Int32?, ByVal p_rptnum As Byte?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_b_GetNewBalance(Nothing, return_value, p_trno, p_rptnum, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Joins the caller's transaction on the default connection string. The transaction's
    ''' connection should point at the same database that default names.
    ''' </summary>
    Public Shared Function pr_b_GetNewBalance(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_trno As Int32?, ByVal p_rptnum As Byte?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetNewBalance(transaction, return_value, p_trno, p_rptnum, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_GetNewBalance(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_trno As Int32?, ByVal p_rptnum As Byte?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetNewBalance")

        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing transaction number is sent as SQL NULL instead of being dropped. The parameter
        ' is therefore always present, and the procedure decides what NULL means.
        If p_trno.HasValue Then
            db.AddParameter(sqlCommand, "@p_trNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_trno)
        Else
            db.AddParameter(sqlCommand, "@p_trNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Byte? limits the report number to 0–255 before it is sent. A value outside that range
        ' fails where the caller converts it, not in the database.
        If p_rptnum.HasValue Then
            db.AddParameter(sqlCommand, "@p_rptNum", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, p_rptnum)
        Else
            db.AddParameter(sqlCommand, "@p_rptNum", DbType.Byte, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Same 4000-character in/out error buffer as the other procedures in this class.
        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        ' This procedure's flag is spelled @debug in lower case, unlike @Debug in some of the
        ' others; each name follows the procedure it is sent to.
        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Execution, output copy-back and connection cleanup follow the same steps described
            ' for pr_b_GetNPAClassMasterName.
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(sqlCommand)
            Else
                dataSetValue = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open; only a connection opened for this
            ' call is closed.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Overloads for pr_b_GetNpaClassMaster; each one fills the missing transaction or connection
    ''' name with Nothing and forwards.
    ''' </summary>
    Public Shared Function pr_b_GetNpaClassMaster(ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetNpaClassMaster(Nothing, return_value, p_npaclassmasterid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_GetNpaClassMaster(ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_b_GetNpaClassMaster(Nothing, return_value, p_npaclassmasterid, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_b_GetNpaClassMaster(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetNpaClassMaster(transaction, return_value, p_npaclassmasterid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_GetNpaClassMaster(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetNpaClassMaster")

        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing id is passed as SQL NULL, so the procedure receives NULL rather than zero. For
        ' example, 5 sends 5, while Nothing sends NULL.
        If p_npaclassmasterid.HasValue Then
            db.AddParameter(sqlCommand, "@p_npaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_npaclassmasterid)
        Else
            db.AddParameter(sqlCommand, "@p_npaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        ' Spelled @Debug, as pr_b_GetNpaClassMaster expects.
        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Each call reads the configured timeout again, so a changed setting applies to the
            ' next call.
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(sqlCommand)
            Else
                dataSetValue = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule: only connections opened outside a transaction are closed here.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Overloads for pr_b_GetNpaMasters. They take the same inputs as pr_b_GetNpaClassMaster but
    ''' call a different procedure.
    ''' </summary>
    Public Shared Function pr_b_GetNpaMasters(ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetNpaMasters(Nothing, return_value, p_npaclassmasterid, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_GetNpaMasters(ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_b_GetNpaMasters(Nothing, return_value, p_npaclassmasterid, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_b_GetNpaMasters(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetNpaMasters(transaction, return_value, p_npaclassmasterid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form. Apart from the procedure name, it builds the same parameter set as
    ''' pr_b_GetNpaClassMaster, so a change to one does not carry over to the other.
    ''' </summary>
    Public Shared Function pr_b_GetNpaMasters(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_npaclassmasterid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetNpaMasters")

        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The class-master id is optional; Nothing becomes SQL NULL.
        If p_npaclassmasterid.HasValue Then
            db.AddParameter(sqlCommand, "@p_npaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_npaclassmasterid)
        Else
            db.AddParameter(sqlCommand, "@p_npaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is set inside the Try so that the Finally block still runs if setting it
            ' fails.
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(sqlCommand)
            Else
                dataSetValue = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection that was never opened, or is already closed, is skipped.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Overloads for pr_b_GetPLSumExpenditure, taking an optional from/to date range.
    ''' </summary>
    Public Shared Function pr_b_GetPLSumExpenditure(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetPLSumExpenditure(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_GetPLSumExpenditure(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_b_GetPLSumExpenditure(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_b_GetPLSumExpenditure(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetPLSumExpenditure(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form. Both dates are sent as DbType.DateTime; the range check, if any, is left to the
    ''' procedure.
    ''' </summary>
    Public Shared Function pr_b_GetPLSumExpenditure(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetPLSumExpenditure")

        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A missing start date is sent as SQL NULL. The range is passed exactly as given: Nothing
        ' is not replaced by a date, and the order of the two dates is not checked.
        If p_fromdate.HasValue Then
            db.AddParameter(sqlCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(sqlCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' A missing end date is likewise sent as SQL NULL, independently of the start date, so
        ' either end may be open.
        If p_todate.HasValue Then
            db.AddParameter(sqlCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(sqlCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        ' Spelled @debug, as this procedure expects.
        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout applies here too; long date ranges depend on it being large
            ' enough.
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(sqlCommand)
            Else
                dataSetValue = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Same cleanup rule as the other procedures in this class.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Overloads for pr_b_GetPLSumIncome. They mirror the expenditure overloads parameter for
    ''' parameter but call a different procedure.
    ''' </summary>
    Public Shared Function pr_b_GetPLSumIncome(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetPLSumIncome(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
    Public Shared Function pr_b_GetPLSumIncome(ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_b_GetPLSumIncome(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function
    Public Shared Function pr_b_GetPLSumIncome(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetPLSumIncome(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form, with the same date-range parameters and null handling as
    ''' pr_b_GetPLSumExpenditure.
    ''' </summary>
    Public Shared Function pr_b_GetPLSumIncome(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_fromdate As DateTime?, ByVal p_todate As DateTime?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetPLSumIncome")

        db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing start date becomes SQL NULL.
        If p_fromdate.HasValue Then
            db.AddParameter(sqlCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(sqlCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Nothing end date becomes SQL NULL.
        If p_todate.HasValue Then
            db.AddParameter(sqlCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(sqlCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        sqlCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(sqlCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(sqlCommand)
            Else
                dataSetValue = db.ExecuteDataSet(sqlCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(sqlCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
                [error] = db.GetParameterValue(sqlCommand, "@error")
            End If
            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The transaction's connection is never closed here, so the caller stays responsible
            ' for ending the transaction.
            If transaction Is Nothing AndAlso sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
                sqlCommand.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Overloads for pr_b_GetPeriodofAuthorisation, keyed by a nullable society id. Each one
    ''' forwards to the form that takes both a transaction and a connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_b_GetPeriodofAuthorisation(ByRef return_value As Int32?, ByVal societyid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetPeriodofAuthorisation(Nothing, return_value, societyid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_b_GetPeriodofAuthorisation(ByRef return_value As Int32?, ByVal societyid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_b_GetPeriodofAuthorisation(Nothing, return_value, societyid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Caller's transaction on the default connection string.
    ''' </summary>
    Public Overloads Shared Function pr_b_GetPeriodofAuthorisation(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal societyid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return pr_b_GetPeriodofAuthorisation(transaction, return_value, societyid, [error], debug, Nothing)
    End Function

End Class
