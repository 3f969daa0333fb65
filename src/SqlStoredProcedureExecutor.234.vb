' Wraps a set of SQL Server stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. Each procedure has a full form that takes an optional transaction and
' an optional connection string name, and the shorter overloads forward to it with Nothing in the
' slots they omit. The full form resolves a Database through DatabaseFactory and builds a
' stored-procedure command. It adds a return-value parameter, the procedure's inputs,
' 4000-character InputOutput strings and a debug flag, then runs the command with the configured
' timeout. Afterwards the return code and output strings are copied back into the caller's ByRef
' arguments, and a connection the method owns is closed in the Finally block.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Fetch Stored Procedures"
    ''' <summary>
    ''' Runs pr_x_GetPLR. Besides the error text, a query string travels both ways: whatever the
    ''' caller holds in return_query is sent in, and the procedure's output replaces it unless that
    ''' output comes back NULL.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetPLR(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [return_query] As String, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the connection
        ' string name held by ConfigManager; any other text must name a configured connection or
        ' CreateDatabase fails before a command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand produces a command of type StoredProcedure, so the values below are
        ' bound as named parameters rather than pasted into SQL text.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetPLR")

        ' With ReturnValue direction, the value passed from return_value is not sent to the
        ' server; the slot only receives the procedure's RETURN code after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, [return_value])

        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [return_query])
        ' A variable-length output parameter needs an explicit Size. 4000 caps what the procedure
        ' can hand back through @Return_Query, and longer output text is cut to that length.
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Same 4000-character cap for the error text; a caller's initial value is sent in as well,
        ' because the direction is InputOutput.
        command.Parameters("@error").Size = 4000

        ' A Boolean? without a value goes as DBNull.Value so the procedure sees SQL NULL. For
        ' example, debug = Nothing sends @Debug as NULL, and debug = True sends 1.
        If [debug].HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from ConfigManager and set before the branch, so both the
            ' standalone and the transactional execution paths honour it.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet
            ' Without a transaction, ExecuteDataSet gets its own connection. With one, the command
            ' runs on the transaction's connection, so its work commits or rolls back together
            ' with the caller's other statements.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(command)
            Else
                retVal = db.ExecuteDataSet(command, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has consumed every result set. A
            ' NULL output leaves the caller's ByRef variable as it was; for example, return_value
            ' passed in as 7 stays 7 if no return code arrives.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            ' Same rule for the query text: a NULL @Return_Query keeps the string the caller sent
            ' in, and otherwise overwrites it.
            If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
                [return_query] = CStr(db.GetParameterValue(command, "@Return_Query"))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this method owns is closed. When a transaction is supplied, its
            ' connection stays open because the caller still has to commit or roll back on it.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection, forwarded to the full
    ''' overload with Nothing in both slots.
    ''' </summary>
    Public Shared Function pr_x_GetParentBudgetCategory(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetParentBudgetCategory(Nothing, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection but no transaction; an empty name still falls back to the default
    ''' inside the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetParentBudgetCategory(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_x_GetParentBudgetCategory(Nothing, [return_value], [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default connection name; the transaction's own
    ''' connection is what the command actually runs on.
    ''' </summary>
    Public Shared Function pr_x_GetParentBudgetCategory(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetParentBudgetCategory(transaction, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_GetParentBudgetCategory, which takes no filter inputs, only the error buffer and
    ''' the debug flag.
    ''' </summary>
    Public Shared Function pr_x_GetParentBudgetCategory(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetParentBudgetCategory")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, [return_value])

        ' This procedure's parameter is spelled @Error. The same spelling is used when reading it
        ' back below, so a rename has to change both places.
        db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        command.Parameters("@Error").Size = 4000

        If [debug].HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet
            If transaction Is Nothing Then
                ' The DataSet holds one table per result set the procedure returns. Nothing here
                ' checks how many tables came back.
                retVal = db.ExecuteDataSet(command)
            Else
                retVal = db.ExecuteDataSet(command, transaction)
            End If

            ' A RETURN code that arrives as DBNull is skipped, so return_value keeps the caller's
            ' prior value rather than becoming Nothing.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@Error")) Then
                [error] = CStr(db.GetParameterValue(command, "@Error"))
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller owns the connection whenever a transaction was passed, so cleanup here
            ' only touches the non-transactional case.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction, default connection; the five filter values pass through unchanged to the
    ''' full overload.
    ''' </summary>
    Public Shared Function pr_x_GetPeriodicCreditDebitData(ByRef [return_value] As Integer?, ByVal [orgelementid] As Integer?, ByVal [startdate] As DateTime?, ByVal [enddate] As DateTime?, ByVal [modeoftransaction] As Integer?, ByVal [accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetPeriodicCreditDebitData(Nothing, [return_value], [orgelementid], [startdate], [enddate], [modeoftransaction], [accountheadid], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction; an empty connectionStringName behaves like the default.
    ''' </summary>
    Public Shared Function pr_x_GetPeriodicCreditDebitData(ByRef [return_value] As Integer?, ByVal [orgelementid] As Integer?, ByVal [startdate] As DateTime?, ByVal [enddate] As DateTime?, ByVal [modeoftransaction] As Integer?, ByVal [accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_x_GetPeriodicCreditDebitData(Nothing, [return_value], [orgelementid], [startdate], [enddate], [modeoftransaction], [accountheadid], [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection name, with the filters forwarded as given.
    ''' </summary>
    Public Shared Function pr_x_GetPeriodicCreditDebitData(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal [orgelementid] As Integer?, ByVal [startdate] As DateTime?, ByVal [enddate] As DateTime?, ByVal [modeoftransaction] As Integer?, ByVal [accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetPeriodicCreditDebitData(transaction, [return_value], [orgelementid], [startdate], [enddate], [modeoftransaction], [accountheadid], [error], [debug], Nothing)
    End Function

    Public Shared Function pr_x_GetPeriodicCreditDebitData(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal [orgelementid] As Integer?, ByVal [startdate] As DateTime?, ByVal [enddate] As DateTime?, ByVal [modeoftransaction] As Integer?, ByVal [accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetPeriodicCreditDebitData")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, [return_value])

        ' Each filter follows the same HasValue test, so a caller can leave any combination of
        ' filters unset without the parameter list changing shape.
        If [orgelementid].HasValue Then
            db.AddParameter(command, "@orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [orgelementid])
        Else
            db.AddParameter(command, "@orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' Dates go as DbType.DateTime. Nothing here checks that startdate comes before enddate;
        ' such pairs reach the procedure as given.
        If [startdate].HasValue Then
            db.AddParameter(command, "@startDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [startdate])
        Else
            db.AddParameter(command, "@startDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If [enddate].HasValue Then
            db.AddParameter(command, "@endDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [enddate])
        Else
            db.AddParameter(command, "@endDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' modeoftransaction is passed as a plain Int32; the meaning of its values is up to the
        ' procedure.
        If [modeoftransaction].HasValue Then
            db.AddParameter(command, "@modeOfTransaction", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [modeoftransaction])
        Else
            db.AddParameter(command, "@modeOfTransaction", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If [accountheadid].HasValue Then
            db.AddParameter(command, "@accountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [accountheadid])
        Else
            db.AddParameter(command, "@accountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The error buffer sends whatever text the caller holds and is overwritten by the
        ' procedure's output unless that output is NULL.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If [debug].HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet
            ' Same split as the other procedures: the standalone call manages its own connection,
            ' and the transactional call reuses the transaction's connection.
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(command)
            Else
                retVal = db.ExecuteDataSet(command, transaction)
            End If

            ' Output is read after the result sets are fully loaded into retVal, which is when a
            ' stored procedure's output values become available.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open whenever a transaction was supplied.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction, default connection, forwarded to the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetRSQBillCollection(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQBillCollection(Nothing, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetRSQBillCollection(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_x_GetRSQBillCollection(Nothing, [return_value], [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_GetRSQBillCollection(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQBillCollection(transaction, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_GetRSQBillCollection with only the error buffer and the debug flag as parameters.
    ''' </summary>
    Public Shared Function pr_x_GetRSQBillCollection(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQBillCollection")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, [return_value])

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        If [debug].HasValue Then
            ' This procedure's flag is the lower-case @debug. The name given here is the one bound
            ' to the procedure, so it has to match that procedure's declaration.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(command)
            Else
                retVal = db.ExecuteDataSet(command, transaction)
            End If

            ' A NULL return code or error text leaves the caller's variables unchanged, as in the
            ' other wrappers.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup is skipped for transactional calls, so the caller's transaction keeps its
            ' open connection.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction, default connection, forwarded to the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetRSQChequeReturnReason(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQChequeReturnReason(Nothing, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetRSQChequeReturnReason(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_x_GetRSQChequeReturnReason(Nothing, [return_value], [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_GetRSQChequeReturnReason(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQChequeReturnReason(transaction, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Runs pr_x_GetRSQChequeReturnReason with the same error and debug parameters as the
    ''' bill-collection wrapper.
    ''' </summary>
    Public Shared Function pr_x_GetRSQChequeReturnReason(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQChequeReturnReason")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, [return_value])

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The 4000-character size bounds the returned error text, and longer messages come back
        ' shortened.
        command.Parameters("@error").Size = 4000

        If [debug].HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet
            If transaction Is Nothing Then
                ' The returned DataSet is created by ExecuteDataSet and handed to the caller, who
                ' is responsible for it from then on.
                retVal = db.ExecuteDataSet(command)
            Else
                retVal = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' Only non-transactional calls close the connection here.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction, default connection, forwarded to the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetRSQClearingTransaction(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQClearingTransaction(Nothing, [return_value], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetRSQClearingTransaction(ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_x_GetRSQClearingTransaction(Nothing, [return_value], [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_GetRSQClearingTransaction(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQClearingTransaction(transaction, [return_value], [error], [debug], Nothing)
    End Function

    Public Shared Function pr_x_GetRSQClearingTransaction(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetRSQClearingTransaction")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, [return_value])

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000

        ' debug = Nothing sends NULL, and debug = False sends 0; the two reach the procedure as
        ' different values.
        If [debug].HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, [debug])
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim retVal As DataSet
            If transaction Is Nothing Then
                retVal = db.ExecuteDataSet(command)
            Else
                retVal = db.ExecuteDataSet(command, transaction)
            End If

            ' Both output reads guard against DBNull, because CType and CStr on a DBNull value
            ' would throw instead of returning Nothing.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CStr(db.GetParameterValue(command, "@error"))
            End If

            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection stays open for the caller's transaction and is closed only when this
            ' method owns it.
            If transaction Is Nothing Then
                If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction, default connection; p_accountheadid is forwarded unchanged to the overload
    ''' that also takes a transaction and a connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositAgentNumber(ByRef [return_value] As Integer?, ByVal [p_accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQDailyDepositAgentNumber(Nothing, [return_value], [p_accountheadid], [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Named connection, no transaction; an empty name still falls back to the configured default.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositAgentNumber(ByRef [return_value] As Integer?, ByVal [p_accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?, ByVal connectionStringName As String) As DataSet
        Return pr_x_GetRSQDailyDepositAgentNumber(Nothing, [return_value], [p_accountheadid], [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection name; the Nothing in the last slot is what
    ''' selects that default.
    ''' </summary>
    Public Overloads Shared Function pr_x_GetRSQDailyDepositAgentNumber(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal [p_accountheadid] As Integer?, ByRef [error] As String, ByVal [debug] As Boolean?) As DataSet
        Return pr_x_GetRSQDailyDepositAgentNumber(transaction, [return_value], [p_accountheadid], [error], [debug], Nothing)
    End Function

#End Region

End Class
