' Wraps SQL Server stored procedures as shared functions that each return the procedure's result
' sets as a DataSet. Each procedure has a group of overloads. The shorter ones pass Nothing for
' the transaction, the connection string name or both, and forward to the longest overload, which
' does all the work. That overload gets a Database from the Enterprise Library DatabaseFactory and
' builds a stored-procedure command with a return-value slot, the inputs, an InputOutput @error
' string and a debug flag. It runs ExecuteDataSet with or without the caller's transaction, then
' copies the return code and @error text back into the caller's ByRef arguments. ConfigManager
' supplies the default connection string name and the command timeout.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlTypes
Imports System.Data.Common


Partial Public Class SqlStoredProcedureExecutor


#Region " pr_hd_getAccountNumberPin "

    ''' <summary>
    ''' Shortest entry point: no transaction and the configured default connection, so the command
    ''' runs on a connection of its own, which the full overload closes at the end if it is still
    ''' open.
    ''' </summary>
    Public Shared Function pr_hd_getAccountNumberPin(ByRef return_value As Nullable(Of Integer), ByVal p_accountnumber As String, ByVal p_pin As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getAccountNumberPin(Nothing, return_value, p_accountnumber, p_pin, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Lets the caller pick a named connection string. Passing Nothing or an empty string still
    ''' ends on ConfigManager.ConnectionStringName, because the full overload treats both the same.
    ''' </summary>
    Public Shared Function pr_hd_getAccountNumberPin(ByRef return_value As Nullable(Of Integer), ByVal p_accountnumber As String, ByVal p_pin As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_hd_getAccountNumberPin(Nothing, return_value, p_accountnumber, p_pin, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name. The caller keeps
    ''' ownership of the transaction and its connection, and this call leaves both open.
    ''' </summary>
    Public Shared Function pr_hd_getAccountNumberPin(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountnumber As String, ByVal p_pin As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getAccountNumberPin(transaction, return_value, p_accountnumber, p_pin, [error], debug, Nothing)
    End Function

    Public Shared Function pr_hd_getAccountNumberPin(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountnumber As String, ByVal p_pin As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' An empty name counts the same as Nothing. For example, passing "" uses the configured
        ' default instead of asking the factory for a database with a blank name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets CommandType to StoredProcedure, so this string is the
        ' procedure's name rather than SQL text.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_hd_getAccountNumberPin")

        ' With direction ReturnValue, the value seeded from return_value is not sent to the
        ' server. The slot only receives the integer the procedure returns, which is read back
        ' after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing account number is sent as DBNull.Value so the procedure receives SQL NULL. In
        ' ADO.NET, a parameter whose Value is Nothing is left out of the call entirely.
        If Not p_accountnumber Is Nothing Then
            db.AddParameter(dbCommand, "@p_accountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(dbCommand, "@p_accountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Fixes this parameter at 20 characters instead of letting the provider infer a size from
        ' each value. It must come after AddParameter because the parameter is fetched from the
        ' collection by name.
        dbCommand.Parameters("@p_accountNumber").Size = 20
        ' HasValue is checked because a PIN with no value must become DBNull. Boxing an empty
        ' Nullable gives Nothing, which would drop the parameter instead of sending NULL.
        If p_pin.HasValue Then
            db.AddParameter(dbCommand, "@p_pin", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pin)
        Else
            db.AddParameter(dbCommand, "@p_pin", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error travels both ways. The caller's current text goes in, and whatever the procedure
        ' leaves in it is copied back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A string parameter that returns data needs an explicit Size. 4000 characters is the most
        ' @error text this wrapper can hand back.
        dbCommand.Parameters("@error").Size = 4000
        ' The debug flag follows the same rule as the other inputs: no value becomes SQL NULL, so
        ' the procedure's own NULL handling decides what happens.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim ds As DataSet
        Try
            ' The timeout comes from configuration and is set just before execution, so every call
            ' of this procedure shares the same limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, the Database runs the command on a connection it opens
            ' itself. With one, the command runs on the transaction's connection, so its work
            ' commits or rolls back together with the caller's other statements.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Return and output values are read only after ExecuteDataSet has filled every result
            ' set, which is when the provider makes them available. If the return code is NULL,
            ' return_value keeps the value the caller passed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            ' If the returned @error is NULL, [error] is not cleared. For example, a caller that
            ' passed "old" still sees "old" afterwards.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The DataSet holds one table per result set the procedure produced, in the order they
            ' were returned.
            Return ds


        Catch ex As Exception
            ' Any failure during execution goes back to the caller. In that case neither
            ' return_value nor [error] has been updated, and no DataSet is returned.
            Throw ex
        Finally
            ' No connection is closed when a transaction was supplied. Closing the transaction's
            ' connection here would end that transaction before the caller could commit it.
            If transaction Is Nothing Then
                ' The command's connection may be Nothing or already closed at this point, so both
                ' are checked before Close is called.
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_hd_getBalanceDetails "

    ''' <summary>
    ''' Default-connection, no-transaction entry for the account-id lookup. It forwards Nothing for
    ''' both the transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_hd_getBalanceDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getBalanceDetails(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above with a chosen connection string. Nothing or "" still resolves to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_hd_getBalanceDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_hd_getBalanceDetails(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction and default connection name. The transaction's connection
    ''' stays open for the caller to commit or roll back.
    ''' </summary>
    Public Shared Function pr_hd_getBalanceDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getBalanceDetails(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_hd_getBalanceDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_hd_getBalanceDetails")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An id with no value is sent as SQL NULL. For example, Nothing sends NULL, while 0 is
        ' sent as the number 0, so the two cases reach the procedure differently.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character limit on the text returned through @error as the other procedures in
        ' this file.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value is overwritten only when the procedure's return code is not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup follows the same ownership rule: only a connection used outside a caller's
            ' transaction is closed here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_hd_getCustomerDetails "

    ''' <summary>
    ''' Default-connection, no-transaction entry; forwards Nothing for the transaction and the
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_hd_getCustomerDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getCustomerDetails(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Caller-chosen connection name; an empty or Nothing name falls back to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_hd_getCustomerDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_hd_getCustomerDetails(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction; the transaction's connection is not closed by this call.
    ''' </summary>
    Public Shared Function pr_hd_getCustomerDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getCustomerDetails(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same pattern as the balance lookup, keyed by account id. Only the procedure name differs, so
    ''' a change to one parameter list does not carry over to the other.
    ''' </summary>
    Public Shared Function pr_hd_getCustomerDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_hd_getCustomerDetails")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing account id becomes DBNull so the procedure receives NULL rather than no
        ' parameter at all.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim ds As DataSet
        Try
            ' Timeout is applied before either execution path, so transactional and standalone
            ' calls share the same limit.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                ' The @error text is copied back only when it is not NULL; otherwise the caller's
                ' [error] value stays as it was.
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when it belongs to the caller's transaction.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_hd_getFDInterestWiseSlab "

    ''' <summary>
    ''' Default-connection, no-transaction entry for the working-date lookup; forwards Nothing for
    ''' both the transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_hd_getFDInterestWiseSlab(ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getFDInterestWiseSlab(Nothing, return_value, p_workingdate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as above with a named connection string; empty or Nothing uses the configured default.
    ''' </summary>
    Public Shared Function pr_hd_getFDInterestWiseSlab(ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_hd_getFDInterestWiseSlab(Nothing, return_value, p_workingdate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction with the default connection name.
    ''' </summary>
    Public Shared Function pr_hd_getFDInterestWiseSlab(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getFDInterestWiseSlab(transaction, return_value, p_workingdate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Takes a working date instead of an id and sends it as DbType.DateTime. Otherwise it builds,
    ''' runs and cleans up exactly like the id lookups.
    ''' </summary>
    Public Shared Function pr_hd_getFDInterestWiseSlab(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_hd_getFDInterestWiseSlab")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' No date is sent as SQL NULL. A supplied Date is sent as a full DateTime, including its
        ' time of day, so the caller must clear the time if the procedure compares whole days.
        If p_workingdate.HasValue Then
            db.AddParameter(dbCommand, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(dbCommand, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' @error keeps its 4000-character limit here as well.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is read back after the DataSet is filled; a NULL leaves return_value
            ' unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' Connections belonging to a caller's transaction are left open; only a standalone
            ' call closes its connection.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_hd_getJointDetails "

    ''' <summary>
    ''' Default-connection, no-transaction entry for the account-id lookup of this procedure.
    ''' </summary>
    Public Shared Function pr_hd_getJointDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getJointDetails(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string variant; Nothing or empty means the configured default.
    ''' </summary>
    Public Shared Function pr_hd_getJointDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_hd_getJointDetails(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_hd_getJointDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getJointDetails(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_hd_getJointDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_hd_getJointDetails")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' HasValue decides between the id and DBNull, so an empty id reaches the procedure as
        ' NULL.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' As in the other procedures, outputs are read only after execution completes; NULLs
            ' leave the ByRef arguments as they were.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call without a transaction closes its connection here.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_hd_getNomineeDetails "

    ''' <summary>
    ''' Default-connection, no-transaction entry; forwards Nothing for the transaction and the
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_hd_getNomineeDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getNomineeDetails(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Lets the caller choose the connection string; an empty name falls back to
    ''' ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_hd_getNomineeDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_hd_getNomineeDetails(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction; the caller commits or rolls back and owns the connection.
    ''' </summary>
    Public Shared Function pr_hd_getNomineeDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_hd_getNomineeDetails(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_hd_getNomineeDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_hd_getNomineeDetails")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' No account id means SQL NULL is sent; any integer, including negative values, is passed
        ' through unchanged.
        If p_accountid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code and @error are copied back only after the result sets are loaded,
            ' and only when they are not NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds


        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open when it belongs to a caller's transaction.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try


    End Function

#End Region

#Region " pr_i_BudgetEstimateReportCategoryWise "

    Public Shared Function pr_i_BudgetEstimateReportCategoryWise(ByRef return_value As Nullable(Of Integer), ByVal amounttype As String, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal issupplementary As Nullable(Of Boolean), ByVal createddate As Nullable(Of Date), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_i_BudgetEstimateReportCategoryWise(Nothing, return_value, amounttype, financialyearid, parentbudgetcategoryid, issupplementary, createddate, orgelementid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same forwarding with a caller-chosen connection name and no transaction; Nothing or ""
    ''' resolves to the configured default name.
    ''' </summary>
    Public Shared Function pr_i_BudgetEstimateReportCategoryWise(ByRef return_value As Nullable(Of Integer), ByVal amounttype As String, ByVal financialyearid As Nullable(Of Integer), ByVal parentbudgetcategoryid As Nullable(Of Integer), ByVal issupplementary As Nullable(Of Boolean), ByVal createddate As Nullable(Of Date), ByVal orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_i_BudgetEstimateReportCategoryWise(Nothing, return_value, amounttype, financialyearid, parentbudgetcategoryid, issupplementary, createddate, orgelementid, [error], debug, connectionStringName)
    End Function

#End Region

End Class
