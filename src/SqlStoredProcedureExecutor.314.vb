' Runs reporting stored procedures through the Enterprise Library Data block and returns each
' result as a DataSet. Each procedure has a full method that picks the database by
' connection-string name, builds a stored-procedure command, binds every nullable input either as
' its value or as DBNull, and executes it inside the caller's transaction or on its own
' connection. After execution it copies the procedure's return code and its @error text back into
' the caller's ByRef arguments. The shorter overloads fill in Nothing for the transaction, the
' connection-string name, or both, then defer to the full method. The only shared inputs are the
' ConfigManager connection-string name and command timeout. Option Strict Off is what lets the
' Object read from a parameter be assigned straight to a Nullable(Of Integer).
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full method for pr_x_r_getChangedIntRatesPaidOnDeposits, the only overload of it here, so
    ''' every caller passes all six arguments. A Nothing transaction means the command runs on a
    ''' connection of its own. A Nothing or empty connectionStringName selects the configured
    ''' default. return_value and [error] are both read and written.
    ''' </summary>
    Public Shared Function pr_x_r_getChangedIntRatesPaidOnDeposits(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' IsNullOrEmpty handles Nothing and "" alike, so either one falls back to
        ' ConfigManager.ConnectionStringName rather than asking the factory for a blank name.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        ' The literal must match the procedure name in the database exactly. The command type is
        ' stored procedure, so parameters are bound by name, not by position.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getChangedIntRatesPaidOnDeposits")

        ' A ReturnValue parameter only receives the procedure's RETURN code. The caller's incoming
        ' return_value is not sent to the server; it only matters if the read-back below finds
        ' DBNull.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nullable with no value is sent as DBNull.Value, so the procedure sees SQL NULL. For
        ' example, p_asondate = Nothing gives @p_asOnDate = NULL, while 2020-03-31 is passed as
        ' that DateTime.
        If p_asondate.HasValue Then

            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)

        Else

            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' InputOutput sends the caller's current [error] string to the procedure and lets the
        ' procedure overwrite it. The parameter is therefore both an input and a result channel.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' AddParameter was given no size. This sets one after the fact, so an error message of up
        ' to 4000 characters can come back through the output parameter.
        cmd.Parameters("@error").Size = 4000

        ' @debug follows the same rule as the other nullable inputs. True or False is sent as
        ' given, and no value becomes SQL NULL.
        If debug.HasValue Then

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' Everything from here to the read-back sits in Try, so the Finally block below runs
        ' whether execution succeeds or throws. If execution throws, the ByRef arguments are never
        ' updated, because the read-back comes after it.
        Try

            ' The timeout is applied per command from configuration, just before execution. It
            ' therefore covers the whole ExecuteDataSet call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' The choice of overload decides who owns the connection. Without a transaction the
            ' Database object supplies one; with a transaction the command runs on that
            ' transaction's connection.
            If (transaction Is Nothing) Then

                ds = db.ExecuteDataSet(cmd)

            Else

                ds = db.ExecuteDataSet(cmd, transaction)

            End If


            ' Output and return values are only readable once the command has finished, which is
            ' why they are fetched after ExecuteDataSet has filled the DataSet. If the procedure
            ' returned no code, return_value keeps whatever the caller passed in.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then

                ' GetParameterValue returns Object. The implicit conversion to Nullable(Of
                ' Integer) compiles only because Option Strict is Off.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            End If


            ' If @error comes back NULL, [error] keeps the caller's original string, for example
            ' "" stays "". It is not reset to Nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then

                [error] = CType(db.GetParameterValue(cmd, "@error"), String)

            End If

            ' The DataSet holds one table for each result set the procedure produced, in the order
            ' they were returned.
            Return ds


        Catch ex As Exception

            ' Any exception from the factory lookup, the timeout setting or the execution reaches
            ' the caller. The Finally block still runs first.
            Throw ex


        Finally


            ' The connection is closed only when this method owns it, that is, when no transaction
            ' was passed. A caller's transaction connection is left open so the caller can commit
            ' or roll back. The null check covers a command that never received a connection.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If


        End Try


    End Function

    ''' <summary>
    ''' Convenience overload that supplies no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_getCheckClearingTransaction(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getCheckClearingTransaction(Nothing, return_value, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overload with no transaction but an explicit connection string. Passing Nothing or "" here
    ''' still falls back to the configured default in the full method.
    ''' </summary>
    Public Shared Function pr_x_r_getCheckClearingTransaction(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getCheckClearingTransaction(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overload that joins the caller's transaction but uses the default connection-string name.
    ''' The transaction's connection must belong to that database.
    ''' </summary>
    Public Shared Function pr_x_r_getCheckClearingTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getCheckClearingTransaction(transaction, return_value, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full method for pr_x_r_getCheckClearingTransaction. It follows the same build, execute and
    ''' read-back sequence as the method above, with one extra integer input.
    ''' </summary>
    Public Shared Function pr_x_r_getCheckClearingTransaction(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' An empty or missing name resolves to ConfigManager.ConnectionStringName; any other name
        ' is passed to the factory unchanged.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getCheckClearingTransaction")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' p_orgelementid = Nothing sends @p_orgElementId as NULL, while 0 is sent as the integer
        ' 0. The procedure can therefore tell "not given" apart from zero.
        If p_orgelementid.HasValue Then

            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)

        Else

            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' The caller's [error] value goes in as input, and the procedure's @error value is read
        ' back after execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Capacity must be set after AddParameter and before execution, or the returned message
        ' has no declared size.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        Try

            ' Set before execution so the configured limit governs this call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' Nothing means the Database object manages the connection. Otherwise the command is
            ' enlisted in the caller's open transaction.
            If (transaction Is Nothing) Then

                ds = db.ExecuteDataSet(cmd)

            Else

                ds = db.ExecuteDataSet(cmd, transaction)

            End If


            ' Read only after execution. With DBNull the caller's prior return_value is left
            ' unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then

                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            End If


            ' Copied back only when not NULL, so a NULL @error does not erase the caller's input
            ' string.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then

                [error] = CType(db.GetParameterValue(cmd, "@error"), String)

            End If

            Return ds


        Catch ex As Exception

            ' Exceptions pass to the caller; the ByRef arguments keep their incoming values in
            ' that case.
            Throw ex


        Finally


            ' Closes only a connection this call owns and only if it is still open. A
            ' transaction's connection stays open for the caller.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If


        End Try


    End Function

    ''' <summary>
    ''' Overload with the fewest arguments; pr_x_r_getCities takes no filter input, only
    ''' return_value, [error] and debug.
    ''' </summary>
    Public Shared Function pr_x_r_getCities(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getCities(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Explicit connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getCities(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getCities(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getCities(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getCities(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function pr_x_r_getCities(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        ' Selects the named or the default database, the same rule as the other full methods.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getCities")

        ' No input parameters come before @error here, so the bound set is just the return code,
        ' the error text and the debug flag.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Gives the InputOutput @error parameter room for up to 4000 characters coming back.
        cmd.Parameters("@error").Size = 4000

        ' With no value, debug is sent as NULL, leaving the procedure to apply whatever it does
        ' with a NULL @debug.
        If debug.HasValue Then

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        Try

            ' The command timeout comes from configuration for every call.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' A Nothing transaction lets the Database object handle the connection; a given
            ' transaction is used as is.
            If (transaction Is Nothing) Then

                ds = db.ExecuteDataSet(cmd)

            Else

                ds = db.ExecuteDataSet(cmd, transaction)

            End If


            ' Copies the RETURN code into the caller's variable only when one came back.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then

                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            End If


            ' Copies the procedure's @error text back only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then

                [error] = CType(db.GetParameterValue(cmd, "@error"), String)

            End If

            Return ds


        Catch ex As Exception

            Throw ex


        Finally


            ' Same ownership rule: close only when no transaction was passed and the connection is
            ' open.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If


        End Try


    End Function

    ''' <summary>
    ''' Overload with no transaction and the default connection string, for a procedure filtered by
    ''' a date range.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfDebtorsToBorrower(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getClassificationOfDebtorsToBorrower(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Explicit connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfDebtorsToBorrower(ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getClassificationOfDebtorsToBorrower(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfDebtorsToBorrower(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getClassificationOfDebtorsToBorrower(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full method for pr_x_r_getClassificationOfDebtorsToBorrower, bound with a from date and a to
    ''' date.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfDebtorsToBorrower(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getClassificationOfDebtorsToBorrower")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each date bound is mapped on its own. For example, p_fromdate = 2021-04-01 with p_todate
        ' = Nothing sends a real @p_fromDate and a NULL @p_toDate. No check here requires from to
        ' precede to.
        If p_fromdate.HasValue Then

            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)

        Else

            db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' Handled exactly like the from date; a missing value becomes NULL.
        If p_todate.HasValue Then

            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)

        Else

            db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Sized after creation so up to 4000 characters of error text can be returned.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' Transaction present means the caller owns the connection; absent means the Database
            ' object does.
            If (transaction Is Nothing) Then

                ds = db.ExecuteDataSet(cmd)

            Else

                ds = db.ExecuteDataSet(cmd, transaction)

            End If


            ' Read after execution; DBNull leaves return_value as the caller set it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then

                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            End If


            ' A non-NULL @error replaces the caller's string.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then

                [error] = CType(db.GetParameterValue(cmd, "@error"), String)

            End If

            Return ds


        Catch ex As Exception

            Throw ex


        Finally


            ' Closes only a self-owned, still-open connection.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If


        End Try


    End Function

    ''' <summary>
    ''' Shortest overload for pr_x_r_getClassificationOfNPA, with no transaction and the default
    ''' connection string.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfNPA(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_isgetpaaccounts As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getClassificationOfNPA(Nothing, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, p_isgetpaaccounts, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Explicit connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfNPA(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_isgetpaaccounts As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getClassificationOfNPA(Nothing, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, p_isgetpaaccounts, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfNPA(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_isgetpaaccounts As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getClassificationOfNPA(transaction, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, p_isgetpaaccounts, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full method for pr_x_r_getClassificationOfNPA. Four optional filters are bound in the order
    ''' account head, class master, date and the boolean switch.
    ''' </summary>
    Public Shared Function pr_x_r_getClassificationOfNPA(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_isgetpaaccounts As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getClassificationOfNPA")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing sends @p_accountHeadId as NULL; any integer, including 0, is sent as given.
        If p_accountheadid.HasValue Then

            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)

        Else

            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' Mapped on its own: a missing value becomes NULL regardless of the other filters.
        If p_npaclassmasterid.HasValue Then

            db.AddParameter(cmd, "@p_NPAClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_npaclassmasterid)

        Else

            db.AddParameter(cmd, "@p_NPAClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' A missing date is sent as NULL.
        If p_npadate.HasValue Then

            db.AddParameter(cmd, "@p_NPADate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_npadate)

        Else

            db.AddParameter(cmd, "@p_NPADate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' A tri-state input. True and False are sent as booleans, and Nothing becomes NULL, a
        ' third case the procedure receives.
        If p_isgetpaaccounts.HasValue Then

            db.AddParameter(cmd, "@p_isGetPAAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isgetpaaccounts)

        Else

            db.AddParameter(cmd, "@p_isGetPAAccounts", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Sets the capacity of the returned error message to 4000 characters.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' Chooses between running on a self-managed connection and running on the caller's
            ' transaction.
            If (transaction Is Nothing) Then

                ds = db.ExecuteDataSet(cmd)

            Else

                ds = db.ExecuteDataSet(cmd, transaction)

            End If


            ' The RETURN code is read back after the DataSet is filled and left unchanged when
            ' NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then

                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            End If


            ' @error text replaces the caller's string only when the procedure set it.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then

                [error] = CType(db.GetParameterValue(cmd, "@error"), String)

            End If

            Return ds


        Catch ex As Exception

            Throw ex


        Finally


            ' Leaves a transaction's connection open and closes one this call opened.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If


        End Try


    End Function

    ''' <summary>
    ''' Shortest overload for pr_x_r_getClientInfo, with no transaction and the default connection
    ''' string.
    ''' </summary>
    Public Shared Function pr_x_r_getClientInfo(ByRef return_value As System.Nullable(Of Integer), ByVal p_agentid As System.Nullable(Of Integer), ByVal p_accountclientnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getClientInfo(Nothing, return_value, p_agentid, p_accountclientnumber, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Explicit connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getClientInfo(ByRef return_value As System.Nullable(Of Integer), ByVal p_agentid As System.Nullable(Of Integer), ByVal p_accountclientnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getClientInfo(Nothing, return_value, p_agentid, p_accountclientnumber, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction, default connection string.
    ''' </summary>
    Public Shared Function pr_x_r_getClientInfo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_agentid As System.Nullable(Of Integer), ByVal p_accountclientnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getClientInfo(transaction, return_value, p_agentid, p_accountclientnumber, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full method for pr_x_r_getClientInfo, bound with an agent id and an account client number,
    ''' both optional.
    ''' </summary>
    Public Shared Function pr_x_r_getClientInfo(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_agentid As System.Nullable(Of Integer), ByVal p_accountclientnumber As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If


        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getClientInfo")

        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing gives NULL for @p_agentId; otherwise the integer is passed.
        If p_agentid.HasValue Then

            db.AddParameter(cmd, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentid)

        Else

            db.AddParameter(cmd, "@p_agentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        ' Mapped on its own: giving only one of the two ids sends the other as NULL.
        If p_accountclientnumber.HasValue Then

            db.AddParameter(cmd, "@p_accountClientNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountclientnumber)

        Else

            db.AddParameter(cmd, "@p_accountClientNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])

        ' Needed so the InputOutput @error can return up to 4000 characters.
        cmd.Parameters("@error").Size = 4000

        If debug.HasValue Then

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)

        Else

            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)

        End If

        Try

            cmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet

            ' Nothing runs on a self-managed connection; a transaction keeps the command inside
            ' the caller's unit of work.
            If (transaction Is Nothing) Then

                ds = db.ExecuteDataSet(cmd)

            Else

                ds = db.ExecuteDataSet(cmd, transaction)

            End If


            ' Return code copied back after execution only when not NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then

                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")

            End If


            ' Error text copied back only when not NULL.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then

                [error] = CType(db.GetParameterValue(cmd, "@error"), String)

            End If

            Return ds


        Catch ex As Exception

            Throw ex


        Finally


            ' Closes the connection only when this call owns it and it is still open.
            If (transaction Is Nothing) AndAlso Not (cmd.Connection Is Nothing) AndAlso cmd.Connection.State = ConnectionState.Open Then

                cmd.Connection.Close()

            End If


        End Try


    End Function
End Class
