' Wraps a family of stored procedures so each can be called as a shared function that returns its
' result sets as a DataSet. Every procedure has thin overloads that fill in Nothing for the
' transaction, the connection-string name or both, and then forward to one full overload that does
' the work. That full overload picks a database, builds a command with typed parameters, runs it
' with or without the caller's transaction, and copies the return code and the @error text back
' through ByRef arguments. The connection is closed afterwards only when no transaction was
' supplied, because a transaction's connection belongs to the caller.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor
    Public Shared Function Pr_x_GetDDPOTransactionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_isdemanddraft As Nullable(Of Boolean), ByVal p_instrumentnumber As Nullable(Of Integer), ByVal p_instrumentdate As Nullable(Of Date), ByVal p_hideexisting As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' A name of Nothing or "" falls back to ConfigManager.ConnectionStringName, so passing ""
        ' behaves the same as calling an overload without a name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = Nothing
        ' The procedure name is fixed here, and each parameter name added below must match a
        ' parameter the procedure declares, or execution fails.
        cmd = db.GetStoredProcCommand("Pr_x_GetDDPOTransactionDetails")
        ' With ReturnValue direction, the caller's return_value is not sent to the server; the
        ' slot only receives the procedure's RETURN code after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each Nothing is sent as DBNull.Value so the procedure sees SQL NULL. For example,
        ' p_isdemanddraft = Nothing arrives as NULL, while True arrives as 1.
        If p_isdemanddraft.HasValue Then
            db.AddParameter(cmd, "@p_IsDemandDraft", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isdemanddraft)
        Else
            db.AddParameter(cmd, "@p_IsDemandDraft", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_instrumentnumber.HasValue Then
            db.AddParameter(cmd, "@p_InstrumentNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentnumber)
        Else
            db.AddParameter(cmd, "@p_InstrumentNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The date is passed as DbType.DateTime, so a Date with a time part keeps that time;
        ' Nothing becomes NULL.
        If p_instrumentdate.HasValue Then
            db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_instrumentdate)
        Else
            db.AddParameter(cmd, "@p_InstrumentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_hideexisting.HasValue Then
            db.AddParameter(cmd, "@p_hideExisting", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_hideexisting)
        Else
            db.AddParameter(cmd, "@p_hideExisting", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Because the direction is InputOutput, the caller's current [error] text is sent in, and
        ' the procedure may overwrite it.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size to receive a value. Text the
        ' procedure writes is limited to 4000 characters.
        cmd.Parameters("@error").Size = 4000
        ' @Debug follows the same rule as the inputs: a missing flag is sent as NULL and is not
        ' forced to False.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' CommandTimeout is in seconds and applies only to this command; it is read from
            ' configuration on each call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' Without a transaction the database manages the connection itself. With one, the
            ' command runs on the transaction's connection and joins its unit of work.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values are available only after execution finishes, so they are read here. If
            ' the slot holds DBNull, the caller's return_value keeps whatever it held before; a
            ' procedure that returns 0 sets it to 0.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            ' If @error comes back as DBNull, the caller's [error] string is left as it was passed
            ' in, not cleared.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            ' Any exception from execution or from reading the outputs reaches the caller, and the
            ' Finally block runs first.
            Throw ex
        Finally
            ' When a transaction is supplied, its connection stays open so the caller can still
            ' commit or roll back; only connections owned by this call are closed.
            If (transaction Is Nothing) Then
                ' The empty branch covers a command with no attached connection, where there is
                ' nothing to close.
                If (cmd.Connection Is Nothing) Then
                Else
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the configured default connection with no transaction, by forwarding Nothing for both.
    ''' </summary>
    Public Shared Function Pr_x_GetDemandDraftAccountHeadsToMap(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetDemandDraftAccountHeadsToMap(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Uses the named connection string but no transaction; a name of Nothing or "" still falls
    ''' back to the default.
    ''' </summary>
    Public Shared Function Pr_x_GetDemandDraftAccountHeadsToMap(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_GetDemandDraftAccountHeadsToMap(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction using the default connection-string name. The caller
    ''' must commit or roll back and close that connection.
    ''' </summary>
    Public Shared Function Pr_x_GetDemandDraftAccountHeadsToMap(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetDemandDraftAccountHeadsToMap(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full implementation for Pr_x_GetDemandDraftAccountHeadsToMap, whose only business input is
    ''' p_accountheadid. The sequence is the same as in the other full overloads: choose the
    ''' database, build parameters, execute, copy the outputs, then clean up.
    ''' </summary>
    Public Shared Function Pr_x_GetDemandDraftAccountHeadsToMap(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = Nothing
        cmd = db.GetStoredProcCommand("Pr_x_GetDemandDraftAccountHeadsToMap")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An id of Nothing is sent as NULL rather than 0, so the procedure can tell "no id" apart
        ' from id 0.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is registered after the inputs and sized right away, because the size must be set
        ' before execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' Choosing the ExecuteDataSet overload by whether transaction is Nothing is the only
            ' place the transaction affects execution.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            ' A non-DBNull code such as 1 replaces the caller's return_value. Otherwise the value
            ' passed in survives.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls that opened it themselves, meaning no
            ' transaction was passed and the connection is still Open.
            If (transaction Is Nothing) Then
                If (cmd.Connection Is Nothing) Then
                Else
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for Pr_x_GetEDLLoanCost that uses the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanCost(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanCost(Nothing, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Selects a connection string by name for Pr_x_GetEDLLoanCost without a transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanCost(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_GetEDLLoanCost(Nothing, return_value, p_edlloanid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Enlists Pr_x_GetEDLLoanCost in the caller's transaction using the default connection-string
    ''' name.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanCost(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanCost(transaction, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_x_GetEDLLoanCost. It takes a single loan id and returns whatever result
    ''' sets the procedure produces.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanCost(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' The database is created on every call, so a change to the configured connection name
        ' takes effect on the next call.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = Nothing
        cmd = db.GetStoredProcCommand("Pr_x_GetEDLLoanCost")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_edlloanid = 42 is sent as 42; Nothing is sent as NULL. No range check is done here, so
        ' 0 or negative ids go to the procedure unchanged.
        If p_edlloanid.HasValue Then
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_edlloanid)
        Else
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Passing [error] = Nothing registers the parameter without a usable input value. The text
        ' the procedure sets is still copied back below when it is not DBNull.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' The DataSet holds one table per result set the procedure returns, in the order it
            ' returns them.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' Connections owned by a transaction are never closed here, even after a failure,
            ' because the caller decides how that transaction ends.
            If (transaction Is Nothing) Then
                If (cmd.Connection Is Nothing) Then
                Else
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Forwards to the full Pr_x_GetEDLLoanDetail overload with no transaction and the default
    ''' connection.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanDetail(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanDetail(Nothing, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant of Pr_x_GetEDLLoanDetail with no transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanDetail(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_GetEDLLoanDetail(Nothing, return_value, p_edlloanid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional variant of Pr_x_GetEDLLoanDetail on the default connection name.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanDetail(transaction, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_x_GetEDLLoanDetail. Its parameter list matches Pr_x_GetEDLLoanCost;
    ''' only the procedure name differs.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = Nothing
        cmd = db.GetStoredProcCommand("Pr_x_GetEDLLoanDetail")
        ' This slot is registered first but only read after execution, and the value given here
        ' has no effect on the call.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_edlloanid.HasValue Then
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_edlloanid)
        Else
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' AnsiString maps the text to a non-Unicode string type, so the 4000 set next counts
        ' single-byte characters.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set inside the Try so that a failure here still reaches the Finally
            ' cleanup.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            ' GetParameterValue is called twice: once to test for DBNull and once to convert the
            ' value to Nullable(Of Integer).
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' With no transaction and a closed or absent connection, the Finally block does
            ' nothing.
            If (transaction Is Nothing) Then
                If (cmd.Connection Is Nothing) Then
                Else
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default-connection, non-transactional entry point for Pr_x_GetEDLLoanPMI.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanPMI(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanPMI(Nothing, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Non-transactional entry point for Pr_x_GetEDLLoanPMI on a named connection.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanPMI(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_GetEDLLoanPMI(Nothing, return_value, p_edlloanid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Entry point for Pr_x_GetEDLLoanPMI inside the caller's transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanPMI(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanPMI(transaction, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_x_GetEDLLoanPMI, keyed by one loan id, with the same output handling as
    ''' its neighbours.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanPMI(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = Nothing
        ' Only this procedure name separates this body from the Pr_x_GetEDLLoanDetail one.
        cmd = db.GetStoredProcCommand("Pr_x_GetEDLLoanPMI")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_edlloanid.HasValue Then
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_edlloanid)
        Else
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' A debug value of Nothing sends NULL, leaving the procedure's own handling of a missing
        ' flag in charge.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ' Running under a transaction requires that transaction's connection to be open
                ' and not yet committed or rolled back.
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            ' The [error] text is returned together with the DataSet; nothing here raises an
            ' exception because the text is non-empty.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If (cmd.Connection Is Nothing) Then
                Else
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default-connection, non-transactional entry point for Pr_x_GetEDLLoanRecom. This procedure
    ''' takes a decimal recommendation amount as well as the loan id.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanRecom(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByVal p_edlrecommend As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanRecom(Nothing, return_value, p_edlloanid, p_edlrecommend, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection entry point for Pr_x_GetEDLLoanRecom without a transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanRecom(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByVal p_edlrecommend As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_GetEDLLoanRecom(Nothing, return_value, p_edlloanid, p_edlrecommend, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional entry point for Pr_x_GetEDLLoanRecom on the default connection name.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanRecom(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByVal p_edlrecommend As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanRecom(transaction, return_value, p_edlloanid, p_edlrecommend, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload for Pr_x_GetEDLLoanRecom. It is the only procedure here with a decimal input,
    ''' and that input gets an explicit scale.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanRecom(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByVal p_edlrecommend As Nullable(Of Decimal), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = Nothing
        cmd = db.GetStoredProcCommand("Pr_x_GetEDLLoanRecom")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_edlloanid.HasValue Then
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_edlloanid)
        Else
            db.AddParameter(cmd, "@p_EDLLoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The amount follows the usual rule: a value such as 1500.50 is sent as is, and Nothing is
        ' sent as NULL.
        If p_edlrecommend.HasValue Then
            db.AddParameter(cmd, "@p_EDLRecommend", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_edlrecommend)
        Else
            db.AddParameter(cmd, "@p_EDLRecommend", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Setting Scale to 2 declares two digits after the decimal point for @p_EDLRecommend. The
        ' cast to IDbDataParameter is needed because Scale is set through that interface here.
        DirectCast(cmd.Parameters("@p_EDLRecommend"), System.Data.IDbDataParameter).Scale = 2
        ' @error is added after the scale is set, which keeps the parameter order matching the
        ' other full overloads.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ' The transaction's connection is used for this call and is not closed afterwards.
                ds = db.ExecuteDataSet(cmd, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If


            ' An @error value of DBNull leaves the caller's text untouched, just as in the other
            ' procedures.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return ds

        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs on both success and failure, and only for calls that did not use a
            ' transaction.
            If (transaction Is Nothing) Then
                If (cmd.Connection Is Nothing) Then
                Else
                    If (cmd.Connection.State = ConnectionState.Open) Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Entry point for Pr_x_GetEDLLoanScheme that forwards Nothing for both the transaction and the
    ''' connection-string name, giving the default connection outside any transaction.
    ''' </summary>
    Public Shared Function Pr_x_GetEDLLoanScheme(ByRef return_value As Nullable(Of Integer), ByVal p_edlloanid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return Pr_x_GetEDLLoanScheme(Nothing, return_value, p_edlloanid, [error], debug, Nothing)
    End Function

End Class
