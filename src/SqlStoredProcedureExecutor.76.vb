' Runs named stored procedures through Enterprise Library and returns each procedure's result sets
' as a DataSet. Each procedure has a set of overloads that fill in a null transaction and/or a
' null connection string name and then call the overload taking both. That overload picks the
' database, adds parameters in the order the procedure declares them, and sets the timeout. It
' then executes inside the caller's transaction if one is given, copies any non-null output values
' back into the ByRef arguments, and closes the connection only when it did not come from a
' transaction.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "Methods (24)"

    ''' <summary>
    ''' Generated procedure wrapper for <see cref="pr_cl_ClearingTransactionProcessAtCcpc"/>.
    ''' </summary>
    Public Shared Function pr_cl_ClearingTransactionProcessAtCcpc(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes Nothing as the connection string name, so the full overload falls back to the
        ' configured default database while still running inside the given transaction, which may
        ' itself be Nothing.
        Return pr_cl_ClearingTransactionProcessAtCcpc(transaction, return_value, p_xml, p_orgelementid, p_enteredby, isinwardclearing, debug, Nothing)
    End Function

    ''' <summary>
    ''' Generated procedure wrapper for <see cref="pr_cl_ClearingTransactionProcessAtCcpc"/>.
    ''' </summary>
    Public Shared Function pr_cl_ClearingTransactionProcessAtCcpc(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_xml As String, ByVal p_orgelementid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal isinwardclearing As Nullable(Of Boolean), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        ' String.IsNullOrEmpty treats both Nothing and "" as a request for the default, so
        ' ConfigManager.ConnectionStringName is used in either case; any other text must name a
        ' configured connection string or CreateDatabase fails before a command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command text is the procedure name and the command type is stored procedure, so
        ' parameters bind by name. The names added below must match the procedure's declared
        ' parameters, with the '@' prefix included.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_cl_ClearingTransactionProcessAtCcpc")
        ' A ReturnValue parameter ignores the value supplied here, so the caller's incoming
        ' return_value has no effect on the call. It exists only so the procedure's RETURN status
        ' can be read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A String argument of Nothing is sent as DBNull.Value, so the procedure sees SQL NULL
        ' rather than an empty string; "" is not Nothing and is sent as an empty string.
        If p_xml IsNot Nothing Then
            db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
        Else
            db.AddParameter(cmd, "@p_xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The size is set after the parameter is added, and is looked up by the exact name used in
        ' AddParameter. AnsiString maps to a non-Unicode varchar-style parameter with a declared
        ' length of 4000.
        cmd.Parameters("@p_xml").Size = 4000

        ' Each Nullable argument follows one pattern: HasValue sends the wrapped value, otherwise
        ' DBNull.Value. For example, p_orgelementid = Nothing reaches the procedure as
        ' @p_orgElementId = NULL, and a value of 7 reaches it as 7.
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_enteredby.HasValue Then
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(cmd, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Boolean flags get the same three-state handling, so True, False and NULL are all
        ' distinct inputs to the procedure.
        If isinwardclearing.HasValue Then
            db.AddParameter(cmd, "@isInwardClearing", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isinwardclearing)
        Else
            db.AddParameter(cmd, "@isInwardClearing", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager.CommandTimeOut for every call, not from the
            ' connection string, and is set before either execution path runs.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ReturnValue As DataSet
            ' Without a transaction, Enterprise Library obtains its own connection for this call.
            ' With a transaction, the command runs on the transaction's connection, so its work
            ' commits or rolls back with the caller's other statements.
            If (transaction Is Nothing) Then
                ReturnValue = db.ExecuteDataSet(cmd)
            Else
                ReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If

            ' Output values can only be read after ExecuteDataSet has finished. If the procedure
            ' leaves the status as DBNull, return_value keeps whatever the caller passed in rather
            ' than being set to Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If


            ' The DataSet holds one table per result set the procedure returned; a procedure that
            ' selects nothing yields a DataSet with no tables.
            Return ReturnValue
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when this method owns it, meaning no transaction was
            ' passed. When a transaction is given, its connection is left open so the caller can
            ' keep using it and then commit or roll back. The State check avoids closing a
            ' connection that is already closed.
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' The simplest overload runs outside any transaction against the default database, and
    ''' forwards to the five-argument form with both set to Nothing.
    ''' </summary>
    Public Shared Function pr_cl_GetClearingLotList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetClearingLotList(Nothing, return_value, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Runs outside any transaction against a named connection string; Nothing or "" still falls
    ''' back to the default.
    ''' </summary>
    Public Shared Function pr_cl_GetClearingLotList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_cl_GetClearingLotList(Nothing, return_value, [error], debug, connectionStringName)
    End Function



    ''' <summary>
    ''' Keeps the caller's transaction but uses the default connection string name; the
    ''' transaction's own connection is what actually executes the command.
    ''' </summary>
    Public Shared Function pr_cl_GetClearingLotList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetClearingLotList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_cl_GetClearingLotList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_cl_GetClearingLotList")
        ' The return status parameter is added first, ahead of the procedure's own parameters, to
        ' match the order used by the other procedures in this class.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error is InputOutput, so the caller's current [error] text is sent to the procedure and
        ' its final value is returned. Passing Nothing sends a null value, and [error] keeps its
        ' old contents when the procedure also leaves it null.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs a declared size, or the provider cannot allocate room
        ' for the returned text; here up to 4000 characters can come back.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ReturnValue As DataSet
            If (transaction Is Nothing) Then
                ReturnValue = db.ExecuteDataSet(cmd)
            Else
                ReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The status is read before @error, but both reads happen after execution, so their
            ' order does not change the results.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' [error] is overwritten only by a non-null value. For example, if the caller passes
            ' "old" and the procedure sets @error to NULL, [error] is still "old" afterward.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ReturnValue
        Catch e As Exception
            Throw e
        Finally
            ' The same ownership rule applies as elsewhere: close only a connection this call
            ' opened, never one belonging to the caller's transaction.
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Lists clearing lots filtered by two optional flags. This form runs with no transaction and
    ''' the default connection.
    ''' </summary>
    Public Shared Function pr_cl_GetClearingLots(ByRef return_value As Nullable(Of Int32), ByVal p_isprocessed As Nullable(Of Boolean), ByVal p_isinward As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetClearingLots(Nothing, return_value, p_isprocessed, p_isinward, [error], debug, Nothing)

    End Function


    Public Shared Function pr_cl_GetClearingLots(ByRef return_value As Nullable(Of Int32), ByVal p_isprocessed As Nullable(Of Boolean), ByVal p_isinward As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_cl_GetClearingLots(Nothing, return_value, p_isprocessed, p_isinward, [error], debug, connectionStringName)
    End Function



    ''' <summary>
    ''' Forwards with a Nothing connection string name, so the default database is used within the
    ''' caller's transaction.
    ''' </summary>
    Public Shared Function pr_cl_GetClearingLots(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_isprocessed As Nullable(Of Boolean), ByVal p_isinward As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetClearingLots(transaction, return_value, p_isprocessed, p_isinward, [error], debug, Nothing)
    End Function

    Public Shared Function pr_cl_GetClearingLots(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_isprocessed As Nullable(Of Boolean), ByVal p_isinward As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters are added below in the order the procedure declares them: return status,
        ' @p_IsProcessed, @p_IsInward, @error, then @Debug.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_cl_GetClearingLots")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_isprocessed.HasValue Then
            db.AddParameter(cmd, "@p_IsProcessed", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isprocessed)
        Else
            db.AddParameter(cmd, "@p_IsProcessed", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_isinward.HasValue Then
            db.AddParameter(cmd, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isinward)
        Else
            db.AddParameter(cmd, "@p_IsInward", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error sits between the filters and @Debug; because binding is by name, its place in
        ' this list only has to match the name, not the position.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ReturnValue As DataSet
            If (transaction Is Nothing) Then
                ReturnValue = db.ExecuteDataSet(cmd)
            Else
                ReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' The returned error text is limited to the 4000 characters declared on the parameter.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ReturnValue
        Catch e As Exception
            Throw e
        Finally
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fetches details for one clearing lot. Both return_query and [error] are ByRef because the
    ''' procedure can write text back into each of them.
    ''' </summary>
    Public Shared Function pr_cl_GetFDCDetails(ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetFDCDetails(Nothing, return_value, p_clearinglotid, return_query, [error], debug, Nothing)

    End Function


    Public Shared Function pr_cl_GetFDCDetails(ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_cl_GetFDCDetails(Nothing, return_value, p_clearinglotid, return_query, [error], debug, connectionStringName)
    End Function



    ''' <summary>
    ''' Uses the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_cl_GetFDCDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetFDCDetails(transaction, return_value, p_clearinglotid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_cl_GetFDCDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_cl_GetFDCDetails")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_clearinglotid.HasValue Then
            db.AddParameter(cmd, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_clearinglotid)
        Else
            db.AddParameter(cmd, "@p_ClearingLotId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @Return_Query is InputOutput like @error, so the caller's current return_query value is
        ' also sent into the procedure, not just received from it.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ReturnValue As DataSet
            If (transaction Is Nothing) Then
                ReturnValue = db.ExecuteDataSet(cmd)
            Else
                ReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' return_query is replaced only when the procedure sets a non-null value; otherwise it
            ' keeps the text the caller passed in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ReturnValue
        Catch e As Exception
            Throw e
        Finally
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs the procedure with no lot or filter input: it takes only the status, the query and
    ''' error channels, and the debug flag. This form runs outside any transaction against the
    ''' default database.
    ''' </summary>
    Public Shared Function pr_cl_GetSBQFDC(ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetSBQFDC(Nothing, return_value, return_query, [error], debug, Nothing)

    End Function


    Public Shared Function pr_cl_GetSBQFDC(ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_cl_GetSBQFDC(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function



    ''' <summary>
    ''' Uses the caller's transaction and the default connection string name.
    ''' </summary>
    Public Shared Function pr_cl_GetSBQFDC(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_GetSBQFDC(transaction, return_value, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_cl_GetSBQFDC(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_cl_GetSBQFDC")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's return_query is passed in as the starting value of @Return_Query, and
        ' @Return_Query is read back after execution.
        db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        cmd.Parameters("@Return_Query").Size = 4000
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ReturnValue As DataSet
            If (transaction Is Nothing) Then
                ReturnValue = db.ExecuteDataSet(cmd)
            Else
                ReturnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' Output strings are checked against DBNull before the cast, because CType of DBNull
            ' to String would throw instead of yielding Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return ReturnValue
        Catch e As Exception
            Throw e
        Finally
            If (transaction Is Nothing) AndAlso (cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = System.Data.ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Maps a branch to a clearing centre for a given account, user and creation date. This form
    ''' passes Nothing for both the transaction and the connection string name, so it runs on its
    ''' own connection against the default database.
    ''' </summary>
    Public Shared Function pr_cl_MapBranchToCcpc(ByRef return_value As Nullable(Of Int32), ByVal p_ccpcorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_createdon As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_MapBranchToCcpc(Nothing, return_value, p_ccpcorgelementid, p_orgelementid, p_accountid, p_userid, p_createdon, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Runs outside a transaction against the named connection string, falling back to the default
    ''' when the name is Nothing or "".
    ''' </summary>
    Public Shared Function pr_cl_MapBranchToCcpc(ByRef return_value As Nullable(Of Int32), ByVal p_ccpcorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_createdon As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_cl_MapBranchToCcpc(Nothing, return_value, p_ccpcorgelementid, p_orgelementid, p_accountid, p_userid, p_createdon, [error], debug, connectionStringName)
    End Function



    ''' <summary>
    ''' Keeps the caller's transaction and passes Nothing as the connection string name, so the
    ''' default database is used. The Nullable arguments, including the Date, are passed through
    ''' unchanged to the overload taking both.
    ''' </summary>
    Public Shared Function pr_cl_MapBranchToCcpc(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_ccpcorgelementid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal p_createdon As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_cl_MapBranchToCcpc(transaction, return_value, p_ccpcorgelementid, p_orgelementid, p_accountid, p_userid, p_createdon, [error], debug, Nothing)
    End Function

#End Region


End Class
