' Exposes a set of SQL Server stored procedures as shared methods that run the procedure and
' return every result set it produces in a DataSet. For each procedure, shorter overloads fill in
' Nothing for the transaction, the connection string name or both, and forward to one full
' overload. That overload picks the database, adds one parameter per argument with missing values
' sent as NULL, and applies the configured command timeout. It then executes inside or outside the
' caller's transaction and copies the return code and any @error text back through ByRef
' arguments. Apart from the settings read from ConfigManager, calls share no state.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql


Imports Pelravia.Practices.EnterpriseLibrary.Data



Partial Public Class SqlStoredProcedureExecutor


#Region " pr_x_fdInterestCalculation "

    ''' <summary>
    ''' Entry point for callers with no transaction: forwards Nothing as the transaction, so the
    ''' full overload executes on a connection of its own and closes it afterwards.
    ''' connectionStringName still selects the database, and an empty or Nothing name falls back to
    ''' the configured default.
    ''' </summary>
    Public Shared Function pr_x_fdInterestCalculation(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet
        ' Arguments are forwarded in declaration order; return_value and [error] travel ByRef, so
        ' the values the full overload writes after execution reach this caller.
        Return pr_x_fdInterestCalculation(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , p_fromdate _
                                                  , p_todate _
                                                  , p_enteredby _
                                                  , p_overwriteexistingrecords _
                                                  , p_accountid _
                                                  , [error] _
                                                  , debug _
                                                  , connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction-aware overload without a connection name, so the Database object comes from the
    ''' configured default name while the command itself runs on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_x_fdInterestCalculation(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' Passing Nothing as the last argument leaves the choice of database to
        ' ConfigManager.ConnectionStringName inside the full overload.
        Return pr_x_fdInterestCalculation(transaction, return_value _
                                                      , p_accountheadid _
                                                      , p_fromdate _
                                                      , p_todate _
                                                      , p_enteredby _
                                                      , p_overwriteexistingrecords _
                                                      , p_accountid _
                                                      , [error] _
                                                      , debug, Nothing)
    End Function


    ''' <summary>
    ''' Full implementation that both other pr_x_fdInterestCalculation overloads end in. Steps run
    ''' in a fixed order: resolve the Database, build the command and its parameters, execute, then
    ''' read output values, because output parameters are only filled once ExecuteDataSet has read
    ''' every result set.
    ''' </summary>
    Public Shared Function pr_x_fdInterestCalculation(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet

        Dim db As Database
        ' Empty and Nothing are treated alike: either one takes the connection string name from
        ' ConfigManager, so a caller passing "" gets the default database.
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand makes this a stored procedure command, so the parameters added
        ' below are matched to the procedure by name, not by position; the name must match the
        ' database object exactly.
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_fdInterestCalculation")
        ' With ParameterDirection.ReturnValue the incoming return_value is not sent to the server;
        ' this parameter only exists to capture the procedure's RETURN code after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable argument follows the same pattern: with a value it is sent as is, without
        ' one DBNull.Value is sent so the procedure receives SQL NULL. For example,
        ' p_accountheadid = Nothing gives @p_accountHeadId = NULL, and 42 gives 42.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Dates go out as DbType.DateTime, so any time-of-day part the caller supplies is passed
        ' along as it is; nothing here truncates it to a date.
        If p_fromdate.HasValue = True Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue = True Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Boolean flag sent as a bit; Nothing becomes NULL, which the server sees as distinct from
        ' False.
        If p_overwriteexistingrecords.HasValue = True Then
            db.AddParameter(command, "@p_overWriteExistingRecords", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_overwriteexistingrecords)
        Else
            db.AddParameter(command, "@p_overWriteExistingRecords", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue = True Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' [error] is sent in as well as read back (InputOutput), so whatever string the caller
        ' already holds becomes the parameter's starting value.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Fixes the parameter size at 4000 characters so the message coming back is not limited to
        ' the length of the string that was passed in.
        command.Parameters("@error").Size = 4000
        ' @debug follows the nullable pattern too; its place after @error does not matter, because
        ' stored procedure parameters bind by name.
        If debug.HasValue = True Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager for each call; setting it inside Try means any
            ' failure from here on still passes through the Finally cleanup.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            ' Without a transaction the library opens its own connection for the call. With one,
            ' the command runs on the transaction's connection, and nothing is committed or rolled
            ' back here; that stays with the caller.
            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(command)
            Else
                objDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The DBNull check guards the cast: when no return code comes back, return_value keeps
            ' whatever the caller passed in instead of being overwritten.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Same rule for @error: a NULL message leaves the caller's [error] untouched, so a
            ' caller reusing one variable across calls still sees its previous content in that
            ' case.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one DataTable per result set the procedure emitted, in order, and
            ' holds none if the procedure selects nothing.
            Return objDataSet

        Catch ex As Exception

            ' Any exception from execution or from reading parameters goes back to the caller; the
            ' Finally block below still runs before control leaves this method.
            Throw ex

        Finally

            ' Cleanup only applies when this method owns the connection; closing it while a
            ' caller's transaction is active would break that transaction's later statements.
            If transaction Is Nothing Then
                ' The Nothing and Open checks make this a no-op when no connection was assigned or
                ' the library has already closed it.
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function
#End Region

#Region " pr_x_fdInterestCalculation_v1 "

    ''' <summary>
    ''' Variant with neither transaction nor connection name: both are passed as Nothing, so the
    ''' call runs on the default configured database with its own connection.
    ''' </summary>
    Public Shared Function pr_x_fdInterestCalculation_v1(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' p_depositschemeid sits between p_accountid and [error]. Every overload in this region
        ' forwards positionally, so a new argument must take the same position in each of them.
        Return pr_x_fdInterestCalculation_v1(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , p_fromdate _
                                                  , p_todate _
                                                  , p_enteredby _
                                                  , p_overwriteexistingrecords _
                                                  , p_accountid _
                                                  , p_depositschemeid _
                                                  , [error] _
                                                  , debug _
                                                  , Nothing)
    End Function

    ''' <summary>
    ''' Lets the caller choose the database by connection string name; only the transaction is fixed
    ''' to Nothing.
    ''' </summary>
    Public Shared Function pr_x_fdInterestCalculation_v1(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet
        ' Forwards to the full v1 overload; the ByRef arguments bring the procedure's return code
        ' and error text back to this caller.
        Return pr_x_fdInterestCalculation_v1(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , p_fromdate _
                                                  , p_todate _
                                                  , p_enteredby _
                                                  , p_overwriteexistingrecords _
                                                  , p_accountid _
                                                  , p_depositschemeid _
                                                  , [error] _
                                                  , debug _
                                                  , connectionStringName)
    End Function

    ''' <summary>
    ''' Runs v1 inside a caller-supplied transaction against the default database name; commit and
    ''' rollback remain the caller's job.
    ''' </summary>
    Public Shared Function pr_x_fdInterestCalculation_v1(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' Nothing as the connection name makes the full overload resolve the database through
        ' ConfigManager.
        Return pr_x_fdInterestCalculation_v1(transaction, return_value _
                                                      , p_accountheadid _
                                                      , p_fromdate _
                                                      , p_todate _
                                                      , p_enteredby _
                                                      , p_overwriteexistingrecords _
                                                      , p_accountid _
                                                      , p_depositschemeid _
                                                      , [error] _
                                                      , debug, Nothing)
    End Function


    Public Shared Function pr_x_fdInterestCalculation_v1(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_fromdate As Nullable(Of DateTime) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_overwriteexistingrecords As Nullable(Of Boolean) _
                                                    , ByVal p_accountid As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet

        Dim db As Database
        ' Database choice: an empty or Nothing name uses ConfigManager's default, and any other
        ' name is looked up as given.
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Targets the separate _v1 procedure; the parameter names below, including the added
        ' deposit scheme argument, must match that procedure's signature.
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_fdInterestCalculation_v1")
        ' Return-code slot only; the provider does not send its input value.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue = True Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_fromdate.HasValue = True Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue = True Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_overwriteexistingrecords.HasValue = True Then
            db.AddParameter(command, "@p_overWriteExistingRecords", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_overwriteexistingrecords)
        Else
            db.AddParameter(command, "@p_overWriteExistingRecords", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue = True Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The extra argument of v1: a missing deposit scheme id is sent as NULL, the same way as
        ' the other optional ids.
        If p_depositschemeid.HasValue = True Then
            db.AddParameter(command, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
        Else
            db.AddParameter(command, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Input-output message parameter, tied to the caller through ByRef [error].
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character buffer as the non-v1 procedure, so messages up to that length come
        ' back whatever the length of the incoming string.
        command.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Per-call timeout from configuration, set within Try so the Finally cleanup also
            ' covers a failure here.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            ' The transaction argument decides which connection executes: the library's own for
            ' Nothing, the transaction's otherwise.
            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(command)
            Else
                objDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Return code copied back only when it is not NULL; otherwise return_value keeps its
            ' incoming value.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Error text is copied back only when the procedure left a non-NULL value in @error.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return objDataSet

        Catch ex As Exception

            ' Failures go on to the caller after the Finally block has run.
            Throw ex

        Finally

            ' Leaves the connection open when it belongs to the caller's transaction, and closes
            ' it only when this call was the owner and it is still open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function
#End Region


#Region " pr_x_fdInterestPosting "

    Public Shared Function pr_x_fdInterestPosting(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' Transaction and connection name both go through as Nothing; the last argument is the
        ' connection name.
        Return pr_x_fdInterestPosting(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , p_todate _
                                                  , p_enteredby _
                                                  , p_depositschemeid _
                                                  , [error] _
                                                  , debug, Nothing)
    End Function

    ''' <summary>
    ''' Chooses the database by name while still running outside any caller transaction.
    ''' </summary>
    Public Shared Function pr_x_fdInterestPosting(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet
        Return pr_x_fdInterestPosting(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , p_todate _
                                                  , p_enteredby _
                                                  , p_depositschemeid _
                                                  , [error] _
                                                  , debug _
                                                  , connectionStringName)
    End Function

    ''' <summary>
    ''' Runs the posting within the caller's transaction on the default database, so the caller
    ''' decides whether the posted work is committed.
    ''' </summary>
    Public Shared Function pr_x_fdInterestPosting(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' Nothing as the connection name means ConfigManager.ConnectionStringName picks the
        ' database in the full overload.
        Return pr_x_fdInterestPosting(transaction, return_value _
                                                      , p_accountheadid _
                                                      , p_todate _
                                                      , p_enteredby _
                                                      , p_depositschemeid _
                                                      , [error] _
                                                      , debug, Nothing)
    End Function


    Public Shared Function pr_x_fdInterestPosting(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal p_todate As Nullable(Of DateTime) _
                                                    , ByVal p_enteredby As Nullable(Of Int32) _
                                                    , ByVal p_depositschemeid As Nullable(Of Int32) _
                                                    , ByRef [error] As String _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet

        Dim db As Database
        ' An empty or Nothing name selects the configured default database, and any other value is
        ' used as the name to look up.
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Stored procedure command for the posting; the parameter names below must match the
        ' procedure's own names.
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_fdInterestPosting")
        ' Placeholder for the RETURN code; the incoming return_value is not sent.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue = True Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Upper date bound; Nothing is sent as NULL, and the procedure decides what that means.
        If p_todate.HasValue = True Then
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enteredby.HasValue = True Then
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Optional deposit scheme argument, sent as NULL when absent.
        If p_depositschemeid.HasValue = True Then
            db.AddParameter(command, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
        Else
            db.AddParameter(command, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] becomes the starting value of the input-output @error parameter.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Output buffer sized to 4000 characters, independent of the incoming string's length.
        command.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            ' With Nothing, the connection belongs to this call. Otherwise the transaction's
            ' connection runs the procedure and stays open afterwards.
            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(command)
            Else
                objDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is read only after ExecuteDataSet has finished reading all result
            ' sets; a NULL leaves return_value as it came in.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Non-NULL error text replaces the caller's [error]; NULL keeps its previous content.
            If Not (IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return objDataSet

        Catch ex As Exception

            ' Rethrown to the caller, with the cleanup below still running first.
            Throw ex

        Finally

            ' Same ownership rule: this closes only a connection the call opened itself, never the
            ' transaction's.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function
#End Region


#Region " pr_x_generateDayEndBalance "

    Public Shared Function pr_x_generateDayEndBalance(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' Forwards Nothing for both the transaction and the connection name.
        Return pr_x_generateDayEndBalance(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call with an explicit connection string name; empty or Nothing still falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_x_generateDayEndBalance(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet
        Return pr_x_generateDayEndBalance(Nothing, return_value _
                                                  , p_accountheadid _
                                                  , debug _
                                                  , connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction against the default database name.
    ''' </summary>
    Public Shared Function pr_x_generateDayEndBalance(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    ) As DataSet
        ' The connection name goes on as Nothing and is resolved in the full overload.
        Return pr_x_generateDayEndBalance(transaction, return_value _
                                                      , p_accountheadid _
                                                      , debug, Nothing)
    End Function


    ''' <summary>
    ''' Full implementation for pr_x_generateDayEndBalance: two inputs, a return code and the result
    ''' sets, with the same connection handling as the other procedures.
    ''' </summary>
    Public Shared Function pr_x_generateDayEndBalance(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountheadid As Nullable(Of Int32) _
                                                    , ByVal debug As Nullable(Of Boolean) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet

        Dim db As Database
        ' An empty or Nothing name selects ConfigManager's default database, and any other name is
        ' used as given.
        If (String.IsNullOrEmpty(connectionStringName) = True) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Command for the day-end balance procedure; its parameters bind by name.
        Dim command As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_generateDayEndBalance")
        ' Captures the RETURN value only.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' With p_accountheadid = Nothing the procedure gets NULL for @p_accountHeadId; with a
        ' value, it gets that value.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Debug flag: NULL when not given, which is distinct from False.
        If debug.HasValue = True Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Timeout from configuration, applied inside Try so the Finally block covers it.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim objDataSet As DataSet

            ' The call gets its own connection when transaction is Nothing, and uses the caller's
            ' transaction connection otherwise.
            If transaction Is Nothing Then
                objDataSet = db.ExecuteDataSet(command)
            Else
                objDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Return code copied back when non-NULL. Without an @error parameter, this is the only
            ' scalar output of this procedure.
            If Not (IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            End If

            ' Result sets come back in the order the procedure produced them.
            Return objDataSet

        Catch ex As Exception

            Throw ex

        Finally

            ' Closes only a connection this call owns, and only while it is still open.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function
#End Region


#Region " pr_x_getAccountDetails "

    ''' <summary>
    ''' No-transaction overload: forwards Nothing as the transaction and Nothing as the connection
    ''' name, which is the last argument. p_accountnumberfordisplay is a plain String, unlike the
    ''' Nullable inputs beside it.
    ''' </summary>
    Public Shared Function pr_x_getAccountDetails(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountnumberfordisplay As String _
                                                    , ByVal p_userid As Nullable(Of Int32) _
                                                    , ByVal p_excludetransactionid As Nullable(Of Int32) _
                                                    , ByVal p_hideaccountdetail As Nullable(Of Boolean) _
                                                    , ByVal p_hideaccountheaddetail As Nullable(Of Boolean) _
                                                    , ByVal p_hideaccountotherdetail As Nullable(Of Boolean) _
                                                    , ByRef p_out_overdueamount As Nullable(Of Decimal) _
                                                    , ByRef p_out_interestamount As Nullable(Of Decimal) _
                                                    ) As DataSet
        ' p_out_overdueamount and p_out_interestamount are ByRef both here and in the call, so
        ' whatever amounts the receiving overload writes into them reach this caller.
        Return pr_x_getAccountDetails(Nothing, return_value _
                                                  , p_accountnumberfordisplay _
                                                  , p_userid _
                                                  , p_excludetransactionid _
                                                  , p_hideaccountdetail _
                                                  , p_hideaccountheaddetail _
                                                  , p_hideaccountotherdetail _
                                                  , p_out_overdueamount _
                                                  , p_out_interestamount, Nothing)
    End Function

    ''' <summary>
    ''' Same forwarding, but with a caller-chosen connection string name and no transaction.
    ''' </summary>
    Public Shared Function pr_x_getAccountDetails(ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountnumberfordisplay As String _
                                                    , ByVal p_userid As Nullable(Of Int32) _
                                                    , ByVal p_excludetransactionid As Nullable(Of Int32) _
                                                    , ByVal p_hideaccountdetail As Nullable(Of Boolean) _
                                                    , ByVal p_hideaccountheaddetail As Nullable(Of Boolean) _
                                                    , ByVal p_hideaccountotherdetail As Nullable(Of Boolean) _
                                                    , ByRef p_out_overdueamount As Nullable(Of Decimal) _
                                                    , ByRef p_out_interestamount As Nullable(Of Decimal) _
                                                    , ByVal connectionStringName As String _
                                                    ) As DataSet
        ' Arguments pass through in declaration order, with connectionStringName last.
        Return pr_x_getAccountDetails(Nothing, return_value _
                                                  , p_accountnumberfordisplay _
                                                  , p_userid _
                                                  , p_excludetransactionid _
                                                  , p_hideaccountdetail _
                                                  , p_hideaccountheaddetail _
                                                  , p_hideaccountotherdetail _
                                                  , p_out_overdueamount _
                                                  , p_out_interestamount _
                                                  , connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction-aware overload without a connection name; it forwards the transaction, and
    ''' Nothing for the name.
    ''' </summary>
    Public Shared Function pr_x_getAccountDetails(ByVal transaction As DbTransaction _
                                                    , ByRef return_value As Nullable(Of Int32) _
                                                    , ByVal p_accountnumberfordisplay As String _
                                                    , ByVal p_userid As Nullable(Of Int32) _
                                                    , ByVal p_excludetransactionid As Nullable(Of Int32) _
                                                    , ByVal p_hideaccountdetail As Nullable(Of Boolean) _
                                                    , ByVal p_hideaccountheaddetail As Nullable(Of Boolean) _
                                                    , ByVal p_hideaccountotherdetail As Nullable(Of Boolean) _
                                                    , ByRef p_out_overdueamount As Nullable(Of Decimal) _
                                                    , ByRef p_out_interestamount As Nullable(Of Decimal) _
                                                    ) As DataSet
        ' The two amount arguments and return_value are passed by reference again, so their values
        ' after the call come from the receiving overload.
        Return pr_x_getAccountDetails(transaction, return_value _
                                                      , p_accountnumberfordisplay _
                                                      , p_userid _
                                                      , p_excludetransactionid _
                                                      , p_hideaccountdetail _
                                                      , p_hideaccountheaddetail _
                                                      , p_hideaccountotherdetail _
                                                      , p_out_overdueamount _
                                                      , p_out_interestamount, Nothing)
    End Function

#End Region

End Class
