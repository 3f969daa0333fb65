' Wraps SQL Server stored procedures as shared functions, each returning the procedure's result
' sets as a DataSet. For each procedure, shorter overloads supply Nothing for a missing
' transaction or connection string name and forward to a full overload. The full overload picks a
' Database from the named or configured connection string and builds a command with return-value,
' input, error and debug parameters. It then runs the command and copies the return code and error
' text back through ByRef arguments. Calls without a transaction close the command's connection
' when done; calls inside a transaction leave the connection open for the caller.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.SqlServer
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient
Imports System.Data.Common



Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Keeps the caller's transaction and forwards Nothing as connectionStringName, so the full
    ''' overload below falls back to the configured default connection string name.
    ''' </summary>
    Public Shared Function pr_x_getReceivableDetails( _
             ByVal transaction As DbTransaction _
            , ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByVal p_fromdate As System.Nullable(Of DateTime) _
            , ByVal p_todate As System.Nullable(Of DateTime) _
            , ByVal p_detailorconsolidate As System.Nullable(Of Boolean) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getReceivableDetails(transaction, return_value, p_accountid, p_fromdate, p_todate, p_detailorconsolidate, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_getReceivableDetails( _
            ByVal transaction As DbTransaction _
           , ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_accountid As System.Nullable(Of Integer) _
           , ByVal p_fromdate As System.Nullable(Of DateTime) _
           , ByVal p_todate As System.Nullable(Of DateTime) _
           , ByVal p_detailorconsolidate As System.Nullable(Of Boolean) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and an empty string alike, so either one selects
        ' ConfigManager's default name.
        If System.String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' Any other name must match a configured connection string, or CreateDatabase fails
            ' here, before any command is built or any connection is opened.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand makes a stored-procedure command, so the parameters added below are
        ' matched to the procedure's parameters by name and must carry its parameter names.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getReceivableDetails")
        ' A ReturnValue parameter is not sent to the server, so the value passed in from
        ' return_value has no effect on the call; the slot is filled with the procedure's RETURN
        ' code and read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input maps Nothing to DBNull.Value so the procedure receives an explicit
        ' SQL NULL rather than an unset parameter. For example, p_accountid = Nothing sends NULL,
        ' while p_accountid = 42 sends 42.
        If p_accountid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        ' The two date bounds are mapped independently, so one end of the range can be NULL while
        ' the other carries a date.
        If p_fromdate Is Nothing Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If
        If p_todate Is Nothing Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If
        ' p_detailorconsolidate reaches the procedure as True, False or NULL; what each of these
        ' selects is decided by the procedure.
        If p_detailorconsolidate Is Nothing Then
            db.AddParameter(dbCommand, "@p_detailOrConsolidate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_detailOrConsolidate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_detailorconsolidate)
        End If
        ' @error is both input and output: the caller's current text is sent, and the procedure
        ' may replace it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An output string parameter needs a Size so the provider can hold the returned text; 4000
        ' is the most this wrapper can carry back through @error.
        dbCommand.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            ' The timeout comes from ConfigManager and is set before either execution path, so it
            ' applies with and without a transaction.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim temp As DataSet
            ' With no transaction, Enterprise Library's ExecuteDataSet obtains its own connection
            ' for this command.
            If transaction Is Nothing Then
                ' Executing with no transaction
                temp = db.ExecuteDataSet(dbCommand)
            Else
                ' With a transaction, the command runs on that transaction's connection. The
                ' transaction must therefore still be active and belong to the same database as
                ' db.
                temp = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are only available once ExecuteDataSet has returned, which
            ' is why they are read after it. A DBNull return code leaves return_value as the
            ' caller supplied it; any other value is converted implicitly from Object to
            ' Nullable(Of Integer).
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' Same rule for @error: a NULL output keeps the caller's text, and any other value
            ' replaces it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            ' The Finally block still runs after this Return, so the connection cleanup below
            ' happens on success as well as on failure.
            Return temp

        Catch ex As Exception
            ' Any exception from execution or from reading the outputs is passed on to the caller.
            ' Because it leaves through the Finally block, the cleanup still happens first.
            Throw ex
        Finally
            ' Only the no-transaction path closes the connection. A connection tied to a
            ' transaction is left open so the caller can run further commands and then commit or
            ' roll back.
            If transaction Is Nothing Then
                ' Close the connection if we are executing without a transaction
                If dbCommand.Connection IsNot Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                    ' Close runs only for a connection that exists and is open, so a failure
                    ' before the command got a connection does not raise a second error here.
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection string, so the call runs
    ''' on its own connection.
    ''' </summary>
    Public Shared Function pr_x_getReconciliationDataForPassing( _
             ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_accountheadid As System.Nullable(Of Integer) _
            , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getReconciliationDataForPassing(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Lets the caller name a connection string while still running outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_getReconciliationDataForPassing( _
            ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_accountheadid As System.Nullable(Of Integer) _
           , ByVal p_accountid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet
        Return pr_x_getReconciliationDataForPassing(Nothing, return_value, p_accountheadid, p_accountid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction, using the default connection string name for the
    ''' Database.
    ''' </summary>
    Public Shared Function pr_x_getReconciliationDataForPassing( _
             ByVal transaction As DbTransaction _
            , ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_accountheadid As System.Nullable(Of Integer) _
            , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getReconciliationDataForPassing(transaction, return_value, p_accountheadid, p_accountid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getReconciliationDataForPassing. It follows the same build, execute and
    ''' read-back sequence as pr_x_getReceivableDetails, with two Int32 inputs.
    ''' </summary>
    Public Shared Function pr_x_getReconciliationDataForPassing( _
            ByVal transaction As DbTransaction _
           , ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_accountheadid As System.Nullable(Of Integer) _
           , ByVal p_accountid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet

        Dim db As Database
        ' Nothing or an empty string selects ConfigManager's default name; every shorter overload
        ' above except the named-connection one reaches this branch.
        If System.String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getReconciliationDataForPassing")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The two ids are mapped independently, so either may go to the procedure as NULL while
        ' the other carries a value.
        If p_accountheadid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        End If
        If p_accountid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        ' The caller's [error] text is sent in, and the same parameter carries the procedure's
        ' text back, capped at 4000 by the next line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim temp As DataSet
            ' A Nothing transaction chooses the self-managed connection path; otherwise the
            ' command joins the caller's transaction and its connection.
            If transaction Is Nothing Then
                ' Executing with no transaction
                temp = db.ExecuteDataSet(dbCommand)
            Else
                temp = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A NULL return code leaves return_value unchanged, so callers should not treat the
            ' value they passed in as a result from this call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return temp

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call ran outside a transaction.
            If transaction Is Nothing Then
                ' Close the connection if we are executing without a transaction
                If dbCommand.Connection IsNot Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction and the default connection string; the inputs are forwarded unchanged to the
    ''' full overload.
    ''' </summary>
    Public Shared Function pr_x_getSIDetails( _
             ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByVal p_ischecked As System.Nullable(Of Boolean) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getSIDetails(Nothing, return_value, p_accountid, p_ischecked, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form, still outside a transaction.
    ''' </summary>
    Public Shared Function pr_x_getSIDetails( _
             ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByVal p_ischecked As System.Nullable(Of Boolean) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet
        Return pr_x_getSIDetails(Nothing, return_value, p_accountid, p_ischecked, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getSIDetails( _
             ByVal transaction As DbTransaction _
            , ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByVal p_ischecked As System.Nullable(Of Boolean) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getSIDetails(transaction, return_value, p_accountid, p_ischecked, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getSIDetails, using the same parameter, execution and read-back pattern
    ''' as the methods above, with one Int32 and one Boolean input.
    ''' </summary>
    Public Shared Function pr_x_getSIDetails( _
            ByVal transaction As DbTransaction _
           , ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_accountid As System.Nullable(Of Integer) _
            , ByVal p_ischecked As System.Nullable(Of Boolean) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet

        Dim db As Database
        If System.String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getSIDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If
        ' p_ischecked reaches the procedure as True, False or, when Nothing, NULL; how NULL is
        ' handled is up to the procedure.
        If p_ischecked Is Nothing Then
            db.AddParameter(dbCommand, "@p_IsChecked", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_IsChecked", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_ischecked)
        End If
        ' As elsewhere, @error carries the caller's text in and up to 4000 characters back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim temp As DataSet
            ' The transaction argument alone decides whether this call uses its own connection or
            ' the caller's.
            If transaction Is Nothing Then
                ' Executing with no transaction
                temp = db.ExecuteDataSet(dbCommand)
            Else
                temp = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Each output is read only if it is not DBNull, so NULL results leave the caller's
            ' ByRef values untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return temp

        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup applies only to the self-managed connection; a transaction's connection
            ' stays open.
            If transaction Is Nothing Then
                ' Close the connection if we are executing without a transaction
                If dbCommand.Connection IsNot Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default connection string with no transaction; the single id is forwarded as given.
    ''' </summary>
    Public Shared Function pr_x_getSbCaRdAccountClosing( _
             ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_sbcardaccounclosingid As System.Nullable(Of Integer) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getSbCaRdAccountClosing(Nothing, return_value, p_sbcardaccounclosingid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form outside a transaction.
    ''' </summary>
    Public Shared Function pr_x_getSbCaRdAccountClosing( _
            ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_sbcardaccounclosingid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet
        Return pr_x_getSbCaRdAccountClosing(Nothing, return_value, p_sbcardaccounclosingid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getSbCaRdAccountClosing( _
             ByVal transaction As DbTransaction _
            , ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_sbcardaccounclosingid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getSbCaRdAccountClosing(transaction, return_value, p_sbcardaccounclosingid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getSbCaRdAccountClosing, with a single Int32 input and the same return,
    ''' error and debug handling as the methods above.
    ''' </summary>
    Public Shared Function pr_x_getSbCaRdAccountClosing( _
            ByVal transaction As DbTransaction _
           , ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_sbcardaccounclosingid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet

        Dim db As Database
        If System.String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getSbCaRdAccountClosing")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing becomes SQL NULL. The parameter name is written exactly as the procedure
        ' declares it, because binding is by name.
        If p_sbcardaccounclosingid Is Nothing Then
            db.AddParameter(dbCommand, "@p_sbcardaccounclosingid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_sbcardaccounclosingid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_sbcardaccounclosingid)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            ' The configured timeout applies whether or not a transaction is supplied.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim temp As DataSet
            If transaction Is Nothing Then
                ' Executing with no transaction
                temp = db.ExecuteDataSet(dbCommand)
            Else
                temp = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied back only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If

            Return temp

        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection this call opened for itself is closed.
            If transaction Is Nothing Then
                ' Close the connection if we are executing without a transaction
                If dbCommand.Connection IsNot Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Default connection string with no transaction; the id is forwarded unchanged.
    ''' </summary>
    Public Shared Function pr_x_getStandingInstructionSch( _
             ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_standinginstuctionid As System.Nullable(Of Integer) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getStandingInstructionSch(Nothing, return_value, p_standinginstuctionid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form outside a transaction.
    ''' </summary>
    Public Shared Function pr_x_getStandingInstructionSch( _
            ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_standinginstuctionid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet
        Return pr_x_getStandingInstructionSch(Nothing, return_value, p_standinginstuctionid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form on the default connection string.
    ''' </summary>
    Public Shared Function pr_x_getStandingInstructionSch( _
             ByVal transaction As DbTransaction _
            , ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_standinginstuctionid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_getStandingInstructionSch(transaction, return_value, p_standinginstuctionid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getStandingInstructionSch, following the same sequence as the methods
    ''' above with one Int32 input.
    ''' </summary>
    Public Shared Function pr_x_getStandingInstructionSch( _
            ByVal transaction As DbTransaction _
           , ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_standinginstuctionid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet

        Dim db As Database
        If System.String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_getStandingInstructionSch")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_standinginstuctionid Is Nothing Then
            db.AddParameter(dbCommand, "@p_standingInstuctionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@p_standingInstuctionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstuctionid)
        End If
        ' This procedure's error and debug parameters are added as @Error and @Debug. The Size
        ' assignment and the later GetParameterValue lookups use this same spelling, so a rename
        ' here must be made in all three places.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@Error").Size = 4000
        If debug Is Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            ' Timeout is set before execution so it covers both the transaction and no-transaction
            ' paths.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim temp As DataSet
            If transaction Is Nothing Then
                ' Executing with no transaction
                temp = db.ExecuteDataSet(dbCommand)
            Else
                temp = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' As in the other methods, a NULL return code leaves return_value as the caller passed
            ' it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' The lookup name matches the @Error parameter added above; a NULL value keeps the
            ' caller's [error] text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Error")) Then
                [error] = db.GetParameterValue(dbCommand, "@Error")
            End If

            Return temp

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied.
            If transaction Is Nothing Then
                ' Close the connection if we are executing without a transaction
                If dbCommand.Connection IsNot Nothing AndAlso _
                    dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' No transaction and the default connection string; the date, flag and user id are forwarded
    ''' unchanged.
    ''' </summary>
    Public Shared Function pr_x_GetStandingInstructionScheduleToExecute( _
             ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_executiondate As System.Nullable(Of DateTime) _
            , ByVal p_executedflag As System.Nullable(Of Boolean) _
            , ByVal p_userid As System.Nullable(Of Integer) _
            , ByRef [error] As String _
            , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_GetStandingInstructionScheduleToExecute(Nothing, return_value, p_executiondate, p_executedflag, p_userid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form outside a transaction; connectionStringName is passed through as
    ''' given.
    ''' </summary>
    Public Shared Function pr_x_GetStandingInstructionScheduleToExecute( _
            ByRef return_value As System.Nullable(Of Integer) _
           , ByVal p_executiondate As System.Nullable(Of DateTime) _
           , ByVal p_executedflag As System.Nullable(Of Boolean) _
           , ByVal p_userid As System.Nullable(Of Integer) _
           , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
           , ByVal connectionStringName As String _
        ) As DataSet
        Return pr_x_GetStandingInstructionScheduleToExecute(Nothing, return_value, p_executiondate, p_executedflag, p_userid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transaction form on the default connection string: it keeps the caller's transaction and
    ''' passes Nothing as connectionStringName.
    ''' </summary>
    Public Shared Function pr_x_GetStandingInstructionScheduleToExecute( _
             ByVal transaction As DbTransaction _
            , ByRef return_value As System.Nullable(Of Integer) _
            , ByVal p_executiondate As System.Nullable(Of DateTime) _
            , ByVal p_executedflag As System.Nullable(Of Boolean) _
           , ByVal p_userid As System.Nullable(Of Integer) _
            , ByRef [error] As String _
           , ByVal debug As System.Nullable(Of Boolean) _
         ) As DataSet
        Return pr_x_GetStandingInstructionScheduleToExecute(transaction, return_value, p_executiondate, p_executedflag, p_userid, [error], debug, Nothing)
    End Function
End Class
