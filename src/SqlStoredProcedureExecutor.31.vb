' Calls SQL Server stored procedures and returns their result sets as a DataSet, each through a
' group of shared overloads in one region of this partial class. The shorter overloads only fill
' in Nothing for the transaction, the connection string name, or both, and then forward to the
' longest overload with the same name. That worker picks a Database, builds a stored-procedure
' command whose parameters mirror the procedure's own, and runs it inside or outside the caller's
' transaction. It then copies the return code and the @error text back through ByRef arguments.
' Each call creates its own Database and command, so no state is shared between calls.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_x_r_GetRecurringDepositDueDateRegister"
    Public Shared Function Pr_x_r_GetRecurringDepositDueDateRegister(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetRecurringDepositDueDateRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Passing Nothing or an empty string for connectionStringName gives the same result as the
    ''' overload above, because the worker treats both as a request for the configured default.
    ''' </summary>
    Public Shared Function Pr_x_r_GetRecurringDepositDueDateRegister(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetRecurringDepositDueDateRegister(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Use this overload to enlist the call in an existing transaction. The command then runs on
    ''' that transaction's connection, and the caller stays responsible for committing or rolling
    ''' back and for closing that connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetRecurringDepositDueDateRegister(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetRecurringDepositDueDateRegister(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Each other Pr_x_r_GetRecurringDepositDueDateRegister overload reaches this worker. Its order
    ''' of work is: choose the database, build the parameters, execute, read the output parameters,
    ''' and finally close the connection only if this method owned it.
    ''' </summary>
    Public Shared Function Pr_x_r_GetRecurringDepositDueDateRegister(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Nothing and an empty name both fall back to ConfigManager.ConnectionStringName. Any
        ' other value must name a connection string that the Enterprise Library configuration can
        ' resolve, and this lookup happens before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command runs as a stored procedure, so SqlClient binds the parameters below by name.
        ' Each name added here must match a parameter declared by the procedure; the order of the
        ' AddParameter calls is not what binds them.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetRecurringDepositDueDateRegister")
        ' With ReturnValue direction, the value passed in is not sent to the server. It only holds
        ' a place until the procedure's RETURN integer is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is sent as DBNull.Value, which is SQL NULL. A null parameter
        ' value would instead make ADO.NET leave the parameter out of the call. For example,
        ' p_accountheadid = Nothing gives @p_AccountHeadId = NULL, and p_accountheadid = 7 gives
        ' 7.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Both bounds of the range use the same NULL mapping. The two dates are passed exactly as
        ' given, with no ordering check between p_fromdate and p_todate on this side.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error travels both ways: whatever text the caller passes in reaches the procedure, and
        ' the procedure's final value comes back through the same ByRef argument.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter returns at most Size characters. Here the returned
        ' message is capped at 4000, and a longer value set by the procedure comes back cut to
        ' that length. Size is set after AddParameter, which is why the parameter is looked up by
        ' name.
        dbCommand.Parameters("@error").Size = 4000
        ' Debug is optional in the same way as the report inputs: no value sends NULL rather than
        ' False.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' Applies the configured timeout, in seconds, to this one command. A report that runs
            ' longer raises an exception, which leaves through the Catch below without updating
            ' the ByRef arguments.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, Enterprise Library opens a connection for this call itself.
            ' With one, the command runs on the transaction's connection, so it sees that
            ' transaction's uncommitted work and is undone by its rollback.
            If ((transaction Is Nothing)) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are filled in only once the result reader is finished.
            ' ExecuteDataSet has already read every result set into ds, so they are available
            ' here. On DBNull the caller's return_value is left as it was passed in.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' GetParameterValue returns Object, and the assignment relies on VB's implicit
                ' conversion into Nullable(Of Integer). For example, a boxed 0 from the procedure
                ' becomes return_value = 0.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' If @error comes back NULL, the caller's [error] is left unchanged. Any non-NULL text
            ' overwrites it, limited to the 4000 characters set above.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            ' The same exception object is rethrown, so the caller sees the original exception
            ' type. Because the copy-back lines are skipped on failure, return_value and [error]
            ' keep whatever they held before the call.
            Throw ex
        Finally
            ' The connection is closed only when this method owned it, that is, when no
            ' transaction was given. A caller's transaction connection must stay open for later
            ' commands and for its commit or rollback. The Nothing test guards the case where the
            ' command never received a connection.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Pr_x_r_GetStatementNo12B"
    ''' <summary>
    ''' Same call pattern as the register above, but with a single p_date instead of a from/to
    ''' range. This overload uses no transaction and the default connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetStatementNo12B(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementNo12B(Nothing, return_value, p_accountheadid, p_date, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo12B(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetStatementNo12B(Nothing, return_value, p_accountheadid, p_date, [error], debug, connectionStringName)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo12B(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementNo12B(transaction, return_value, p_accountheadid, p_date, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo12B(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStatementNo12B")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' A p_date without a value goes to the procedure as NULL. No default date is substituted
        ' on this side.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' The transaction choice here decides who owns the connection, and the Finally block
            ' relies on that: it closes the connection only on the Nothing branch.
            If ((transaction Is Nothing)) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                ' CType to String keeps the text as returned by the server, already capped by the
                ' 4000 Size given to @error.
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Inside a transaction the connection is left open even after an exception, so the
            ' caller can still roll back.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Pr_x_r_GetStatementNo4"
    ''' <summary>
    ''' The argument order differs from the account-head reports: date first, then p_orgelementid,
    ''' then the p_isincome flag. Callers passing arguments by position must follow this order.
    ''' </summary>
    Public Shared Function Pr_x_r_GetStatementNo4(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isincome As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementNo4(Nothing, return_value, p_date, p_orgelementid, p_isincome, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo4(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isincome As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetStatementNo4(Nothing, return_value, p_date, p_orgelementid, p_isincome, [error], debug, connectionStringName)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo4(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isincome As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementNo4(transaction, return_value, p_date, p_orgelementid, p_isincome, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo4(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_isincome As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStatementNo4")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue Then
            ' This procedure's date parameter is spelled @p_date in lower case, unlike @p_Date in
            ' the other methods. Names are sent exactly as written here.
            db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' p_isincome has three states: True, False, or no value, which is sent as NULL. NULL
        ' therefore reaches the database as something distinct from False.
        If p_isincome.HasValue Then
            db.AddParameter(dbCommand, "@p_IsIncome", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isincome)
        Else
            db.AddParameter(dbCommand, "@p_IsIncome", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If ((transaction Is Nothing)) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' A return code is copied only when the server supplies one. Otherwise the value
                ' the caller passed in stays in return_value.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' When the caller supplied a transaction, the connection stays open whether or not
            ' execution succeeded.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Pr_x_r_GetStatementNo9Simple"
    ''' <summary>
    ''' Takes the same arguments, in the same order, as the
    ''' Pr_x_r_GetRecurringDepositDueDateRegister overloads and sends the same parameter names. Only
    ''' the procedure that is invoked differs.
    ''' </summary>
    Public Shared Function Pr_x_r_GetStatementNo9Simple(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementNo9Simple(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo9Simple(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetStatementNo9Simple(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function


    Public Shared Function Pr_x_r_GetStatementNo9Simple(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementNo9Simple(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Worker for Pr_x_r_GetStatementNo9Simple. Its steps match the register worker one for one, so
    ''' a change to the shared parameter handling there should be mirrored here.
    ''' </summary>
    Public Shared Function Pr_x_r_GetStatementNo9Simple(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name in this string is the only link to the database object. Renaming
        ' either side requires changing the other.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStatementNo9Simple")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' An open-ended range is expressed by leaving p_todate without a value, which sends NULL.
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If ((transaction Is Nothing)) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' On DBNull the caller's [error] input survives. Any other returned text replaces it.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing here only for a non-transaction call keeps connection ownership with whoever
            ' opened the connection.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies"
    Public Shared Function Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(Nothing, return_value, p_date, p_accountheadid, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(Nothing, return_value, p_date, p_accountheadid, [error], debug, connectionStringName)
    End Function


    Public Shared Function Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(transaction, return_value, p_date, p_accountheadid, [error], debug, Nothing)
    End Function


    Public Shared Function Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text must name the database object exactly as it is spelled in the database,
        ' or the server rejects the call.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetStatementOfSundryCreditorsAndOtherLiabilies")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' As in the other workers, the caller's current [error] text is sent in as the starting
        ' value of @error.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If ((transaction Is Nothing)) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                ' Only a non-NULL return code overwrites the caller's return_value.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other workers: without a transaction this method opened
            ' the connection, so it closes it here.
            If ((transaction Is Nothing) _
                        AndAlso ((Not (dbCommand.Connection) Is Nothing) _
                        AndAlso (dbCommand.Connection.State = ConnectionState.Open))) Then

                dbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "Pr_x_r_GetStatementOfSundryDebtors"
    ''' <summary>
    ''' Uses the same argument order as the creditors statement, date first and then account head.
    ''' It runs outside a transaction on the default connection.
    ''' </summary>
    Public Shared Function Pr_x_r_GetStatementOfSundryDebtors(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return Pr_x_r_GetStatementOfSundryDebtors(Nothing, return_value, p_date, p_accountheadid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Forwards with a Nothing transaction and the given connection string name. The forwarded call
    ''' keeps the date-then-account-head order.
    ''' </summary>
    Public Shared Function Pr_x_r_GetStatementOfSundryDebtors(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return Pr_x_r_GetStatementOfSundryDebtors(Nothing, return_value, p_date, p_accountheadid, [error], debug, connectionStringName)
    End Function

#End Region

End Class
