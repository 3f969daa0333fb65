' Runs a set of SQL Server stored procedures with typed, nullable arguments and returns each one's
' result sets as a DataSet. For each procedure, thin overloads fill in a missing transaction or
' connection string name with Nothing and forward to one full overload. The full overload resolves
' a Database, builds the command, adds the parameters, executes, and copies the return code and
' the @error text back through ByRef arguments. Every command uses the same layout: a return
' value, the procedure's own inputs, an InputOutput @error string and an optional @Debug flag.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_a_getLoadRoleDataSetLevel "
    ''' <summary>
    ''' Executes the 'pr_a_getLoadRoleDataSetLevel' stored procedure
    ''' </summary>
    ''' <param name="transaction">DbTransaction</param>
    ''' <param name="return_value">Int32</param>
    ''' <param name="p_moduleid">Int32</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getLoadRoleDataSetLevel</c></returns>
    Public Overloads Shared Function pr_a_getLoadRoleDataSetLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        ' The Database is resolved on each call from a connection string name, so this method
        ' holds no connection between calls.
        Dim db As Database = Nothing

        ' A null or empty connectionStringName falls back to the default name from ConfigManager,
        ' so passing Nothing and passing an empty string behave the same.
        If String.IsNullOrEmpty(connectionStringName) Then

            ' An unknown name fails here, before any command exists and outside the Try, so the
            ' exception reaches the caller without the Finally block running.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure call, so the parameters added below are bound by their
        ' names, such as @p_moduleId, and not by any SQL text.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLoadRoleDataSetLevel")

        ' A ReturnValue parameter receives the procedure's RETURN code. The value taken from
        ' return_value is not sent to the server; it only fills the slot until execution
        ' overwrites it.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' A Nullable with no value is sent as DBNull so the procedure sees SQL NULL. For example,
        ' p_moduleid = Nothing sends @p_moduleId = NULL, and p_moduleid = 5 sends 5.
        If (p_moduleid.HasValue) Then
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is InputOutput: the caller's current string is sent in, and whatever the
        ' procedure leaves in the parameter is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' This has to follow the AddParameter call above, because it looks the parameter up by
        ' name. The fixed size lets up to 4000 characters come back, however short the string
        ' passed in was.
        dbCommand.Parameters("@error").Size = 4000

        ' @Debug follows the same rule as the ids: Nothing sends NULL rather than False.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Everything from setting the timeout onward runs inside the Try, so the Finally cleanup
        ' also covers a failure during execution.
        Try
            ' CommandTimeout is in seconds and comes from ConfigManager on every call, so all
            ' procedures in this class share one limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet

            ' Without a transaction, ExecuteDataSet opens a connection just for this call. With
            ' one, the command runs on the transaction's connection and becomes part of the
            ' caller's uncommitted work.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has filled the DataSet, when every
            ' result set has been consumed and the server has sent the return code back. The
            ' DBNull test guards the cast.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' For example, a procedure ending in RETURN 0 turns a caller's return_value of 7
                ' into 0.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' If the procedure leaves @error as NULL, the caller's original [error] string stays
            ' unchanged, so a non-empty value afterwards may simply be what was passed in.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The ByRef outputs are written only on this success path. If execution throws,
            ' return_value and [error] keep the caller's values.
            Return result
        Catch ex As Exception
            ' The exception reaches the caller after the Finally block below has run.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied. With a transaction,
            ' the connection belongs to the caller and must stay open for later commands and for
            ' the commit or rollback.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    ' The Open check skips connections that are already closed or were never
                    ' opened, so Close is called only on a live connection.
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_a_getLoadRoleDataSetNotLevel "
    ''' <summary>
    ''' Executes the 'pr_a_getLoadRoleDataSetNotLevel' stored procedure
    ''' </summary>
    ''' <param name="return_value">Int32</param>
    ''' <param name="p_userid">Int32</param>
    ''' <param name="p_moduleid">Int32</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getLoadRoleDataSetNotLevel</c></returns>
    Public Overloads Shared Function pr_a_getLoadRoleDataSetNotLevel(ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This overload runs with no transaction and the default connection string. Casting
        ' Nothing to DbTransaction pins the call to the overload whose first parameter is a
        ' transaction.
        Return pr_a_getLoadRoleDataSetNotLevel(CType(Nothing, DbTransaction), return_value, p_userid, p_moduleid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Runs outside any transaction against the named connection string; Nothing or an empty name
    ''' still falls back to the default.
    ''' </summary>
    Public Overloads Shared Function pr_a_getLoadRoleDataSetNotLevel(ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Only the transaction slot is filled here; every other argument, including the ByRef
        ' ones, passes straight through, so the outputs reach this caller.
        Return pr_a_getLoadRoleDataSetNotLevel(CType(Nothing, DbTransaction), return_value, p_userid, p_moduleid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The connection string name is passed as Nothing, so
    ''' the Database is built from the default name, while the command itself executes on the
    ''' transaction's connection.
    ''' </summary>
    Public Overloads Shared Function pr_a_getLoadRoleDataSetNotLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_a_getLoadRoleDataSetNotLevel(transaction, return_value, p_userid, p_moduleid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The other three overloads forward to this full overload. It makes a single round trip to the
    ''' server and writes back return_value and [error].
    ''' </summary>
    Public Overloads Shared Function pr_a_getLoadRoleDataSetNotLevel(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        ' The same fallback applies here: a blank name means the ConfigManager default.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLoadRoleDataSetNotLevel")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)


        ' Both ids are optional, and each missing one is sent as NULL on its own. For example,
        ' p_userid = 12 with p_moduleid = Nothing sends @p_userId = 12 and @p_moduleId = NULL.
        If (p_userid.HasValue) Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_moduleid.HasValue) Then
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' This size lookup depends on @error having just been added; moving it above AddParameter
        ' would fail with no such parameter.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet

            ' This branch decides which connection runs the command and also whether the Finally
            ' block later closes it.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' GetParameterValue is called twice, once for the DBNull test and once for the value;
            ' both reads see the same value set by the execution.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The returned DataSet holds one table per result set, in the order the procedure
            ' produced them.
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction the connection stays open, so the caller can commit or roll back
            ' and then close it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_a_getLogTimeByDate "
    ''' <summary>
    ''' Executes the 'pr_a_getLogTimeByDate' stored procedure
    ''' </summary>
    ''' <param name="return_value">Int32</param>
    ''' <param name="p_fromdate">DateTime</param>
    ''' <param name="p_todate">DateTime</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getLogTimeByDate</c></returns>
    Public Overloads Shared Function pr_a_getLogTimeByDate(ByRef return_value As Nullable(Of System.Int32), ByVal p_fromdate As Nullable(Of System.DateTime), ByVal p_todate As Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This overload uses the default connection and no transaction. The two date bounds pass
        ' through unchanged to the full overload.
        Return pr_a_getLogTimeByDate(CType(Nothing, DbTransaction), return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeByDate(ByRef return_value As Nullable(Of System.Int32), ByVal p_fromdate As Nullable(Of System.DateTime), ByVal p_todate As Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Same as above, but against a named connection string; a blank name still means the
        ' default.
        Return pr_a_getLogTimeByDate(CType(Nothing, DbTransaction), return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeByDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_fromdate As Nullable(Of System.DateTime), ByVal p_todate As Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Joins the caller's transaction and builds the Database from the default connection
        ' string name.
        Return pr_a_getLogTimeByDate(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeByDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_fromdate As Nullable(Of System.DateTime), ByVal p_todate As Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        ' A blank connectionStringName selects the ConfigManager default, the same as in the other
        ' procedures.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLogTimeByDate")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' Each date bound is optional. A call with only p_fromdate set sends a NULL @p_toDate,
        ' leaving the open-ended range to the procedure.
        If (p_fromdate.HasValue) Then
            ' The full DateTime is sent, including its time of day, so a midnight value and a
            ' mid-day value on the same day give different bounds.
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        If (p_todate.HasValue) Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' @error is sent and read back here exactly as for the other procedures, with room for
        ' 4000 characters.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' A wide date range that runs past the configured timeout raises an exception, and the
            ' ByRef outputs keep their incoming values.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet

            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is read once the whole result has been loaded into the DataSet.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' A NULL @error leaves the caller's [error] untouched.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call opened for itself is closed; a transaction's connection
            ' is left as found.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_a_getLogTimeForAllUser "
    ''' <summary>
    ''' Executes the 'pr_a_getLogTimeForAllUser' stored procedure
    ''' </summary>
    ''' <param name="return_value">Int32</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getLogTimeForAllUser</c></returns>
    Public Overloads Shared Function pr_a_getLogTimeForAllUser(ByRef return_value As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This procedure takes no inputs of its own, so each overload passes only the return
        ' value, [error] and debug through.
        Return pr_a_getLogTimeForAllUser(CType(Nothing, DbTransaction), return_value, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeForAllUser(ByRef return_value As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' This variant runs outside any transaction against the named connection string, or
        ' against the default when the name is blank.
        Return pr_a_getLogTimeForAllUser(CType(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeForAllUser(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This variant joins the caller's transaction and uses the default connection string name.
        Return pr_a_getLogTimeForAllUser(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' The full overload that the three above reach; it builds a command with exactly three
    ''' parameters.
    ''' </summary>
    Public Overloads Shared Function pr_a_getLogTimeForAllUser(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        ' The connection string fallback is the same as in the procedures above.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLogTimeForAllUser")

        ' With no inputs of its own, this command's parameters are just this return slot, @error
        ' and @Debug.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The output size is set after the parameter exists, so the procedure can return up to
        ' 4000 characters of text.
        dbCommand.Parameters("@error").Size = 4000

        ' Leaving debug as Nothing sends NULL instead of a False flag.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet

            ' A supplied transaction makes this read see the transaction's own uncommitted
            ' changes.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied out only when it is not DBNull.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The DataSet is returned before the Finally block closes any private connection, and
            ' it stays usable because it is disconnected from the database.
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs whether or not execution succeeded.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_a_getLogTimeForUser "
    ''' <summary>
    ''' Executes the 'pr_a_getLogTimeForUser' stored procedure
    ''' </summary>
    ''' <param name="return_value">Int32</param>
    ''' <param name="p_userid">Int32</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getLogTimeForUser</c></returns>
    Public Overloads Shared Function pr_a_getLogTimeForUser(ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This overload uses the default connection and no transaction, with a single optional
        ' user id.
        Return pr_a_getLogTimeForUser(CType(Nothing, DbTransaction), return_value, p_userid, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeForUser(ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Targets a named connection string outside any transaction.
        Return pr_a_getLogTimeForUser(CType(Nothing, DbTransaction), return_value, p_userid, [error], debug, connectionStringName)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeForUser(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Targets the caller's transaction with the default connection string name.
        Return pr_a_getLogTimeForUser(transaction, return_value, p_userid, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getLogTimeForUser(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        ' A null or empty name falls back to ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLogTimeForUser")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' A missing p_userid is sent as NULL rather than 0, so the procedure receives no user id
        ' instead of user id 0.
        If (p_userid.HasValue) Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The fixed 4000 size applies whatever the length of the [error] string the caller passes
        ' in.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is set before execution so the same ConfigManager limit covers this
            ' call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet

            ' The choice here also controls whether the Finally block closes the connection.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' After execution, the RETURN code replaces the caller's return_value unless it is
            ' DBNull.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' The @error text is copied back only when it is not NULL.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The DataSet carries the procedure's result sets in order as tables.
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-owned transaction connection is never closed here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_a_getMenuList "
    ''' <summary>
    ''' Executes the 'pr_a_getMenuList' stored procedure
    ''' </summary>
    ''' <param name="return_value">Int32</param>
    ''' <param name="p_moduleid">Int32</param>
    ''' <param name="p_userid">Int32</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getMenuList</c></returns>
    Public Overloads Shared Function pr_a_getMenuList(ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This overload uses the default connection and no transaction; the module id comes before
        ' the user id, as in every overload of this procedure.
        Return pr_a_getMenuList(CType(Nothing, DbTransaction), return_value, p_moduleid, p_userid, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getMenuList(ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Same as above, but against a named connection string.
        Return pr_a_getMenuList(CType(Nothing, DbTransaction), return_value, p_moduleid, p_userid, [error], debug, connectionStringName)
    End Function

    Public Overloads Shared Function pr_a_getMenuList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Same as above, but inside the caller's transaction, with the default connection string
        ' name.
        Return pr_a_getMenuList(transaction, return_value, p_moduleid, p_userid, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getMenuList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet


        Dim db As Database = Nothing

        ' A blank connectionStringName selects the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_a_getMenuList")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        ' Both ids are Int32 and are bound by name. A caller that swaps the two ByVal arguments
        ' sends each id to the other parameter without any type error, for example module 3 and
        ' user 9 arriving as @p_moduleId = 9 and @p_userId = 3.
        If (p_moduleid.HasValue) Then
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_moduleid)
        Else
            db.AddParameter(dbCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        ' A missing user id is sent as NULL, independently of the module id.
        If (p_userid.HasValue) Then
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The size is set right after @error is added, because the lookup needs the parameter to
        ' exist.
        dbCommand.Parameters("@error").Size = 4000

        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The shared configured timeout, in seconds, applies to this call.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet

            ' The transaction decides which connection executes the command.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is read only after the result sets are fully loaded.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' A NULL @error keeps the caller's [error] string.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The ByRef outputs have been set by this point, so the caller can check return_value
            ' alongside the returned DataSet.
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed; a transaction's connection stays
            ' open.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try


    End Function
#End Region

#Region " pr_a_getMenus "
    ''' <summary>
    ''' Executes the 'pr_a_getMenus' stored procedure
    ''' </summary>
    ''' <param name="return_value">Int32</param>
    ''' <param name="p_moduleid">Int32</param>
    ''' <param name="p_roleid">Int32</param>
    ''' <param name="p_userid">Int32</param>
    ''' <param name="error">AnsiString</param>
    ''' <param name="debug">Boolean</param>
    ''' <returns>DataSet <c>pr_a_getMenus</c></returns>
    Public Overloads Shared Function pr_a_getMenus(ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_roleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Takes optional module, role and user ids and forwards with no transaction and the
        ' default connection string.
        Return pr_a_getMenus(CType(Nothing, DbTransaction), return_value, p_moduleid, p_roleid, p_userid, [error], debug, Nothing)
    End Function

    Public Overloads Shared Function pr_a_getMenus(ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_roleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Same as above, but against a named connection string; a blank name still means the
        ' ConfigManager default.
        Return pr_a_getMenus(CType(Nothing, DbTransaction), return_value, p_moduleid, p_roleid, p_userid, [error], debug, connectionStringName)
    End Function

    Public Overloads Shared Function pr_a_getMenus(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of System.Int32), ByVal p_moduleid As Nullable(Of System.Int32), ByVal p_roleid As Nullable(Of System.Int32), ByVal p_userid As Nullable(Of System.Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction. The connection string name is passed as Nothing,
        ' so the Database is built from the default name while the transaction's connection
        ' carries the command.
        Return pr_a_getMenus(transaction, return_value, p_moduleid, p_roleid, p_userid, [error], debug, Nothing)
    End Function

#End Region

End Class
