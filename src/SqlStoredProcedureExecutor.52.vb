' Wraps several stored procedures in shared functions that return the procedure's result sets as a
' DataSet and copy its return code and output parameters back through ByRef arguments. For each
' procedure, the shorter overloads fill in Nothing for the transaction, the connection string name
' or both, and forward to the fullest overload, which does the work. That overload gets a Database
' from the Enterprise Library factory and builds a stored-procedure command. It maps each Nullable
' argument to a value or DBNull, runs the command with or without the caller's transaction, and
' reads the output values. It closes the command's connection only when no transaction was given.
' The default connection string name and the command timeout are shared settings read from
' ConfigManager.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Methods "

    ''' <summary>
    ''' Transaction-aware overload without a connection string name. It passes Nothing, so the full
    ''' overload falls back to the configured default connection.
    ''' </summary>
    Public Shared Function pr_b_GetHolidays(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_yearenddate As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetHolidays(transaction, return_value, p_yearenddate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_b_GetHolidays. It sends the year-end value, the error buffer and the
    ''' debug flag, returns every result set the procedure produces, and updates return_value and
    ''' [error] from the procedure's results. A Nothing transaction runs the call on its own
    ''' connection; a supplied transaction runs it inside the caller's unit of work.
    ''' </summary>
    Public Shared Function pr_b_GetHolidays(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_yearenddate As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim database As Database
        ' IsNullOrEmpty treats both Nothing and an empty string as "use the default". Overloads
        ' that pass Nothing and callers that pass an empty name therefore reach the same database,
        ' named by ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' A non-empty name must match a connection string entry known to the Enterprise
            ' Library configuration. Otherwise the factory throws here, before any command exists
            ' and outside the Try, so no cleanup is needed.
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Command
        Dim command As DbCommand = database.GetStoredProcCommand("pr_b_GetHolidays")

        ' Add the Parameters
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value, so the procedure receives SQL NULL
        ' rather than zero. For example, p_yearenddate = Nothing gives @p_yearenddate NULL, while
        ' p_yearenddate = 12 sends 12.
        If p_yearenddate.HasValue Then
            database.AddParameter(command, "@p_yearenddate", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_yearenddate)
        Else
            database.AddParameter(command, "@p_yearenddate", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' [error] is InputOutput: the caller's current text goes in, and whatever the procedure
        ' writes comes back after execution. The parameter name has to match the one declared by
        ' the procedure.
        database.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size. Setting 4000 lets the procedure
        ' return up to 4000 characters however short the input string was, and longer text is cut
        ' to 4000.
        command.Parameters("@Error").Size = 4000

        ' The debug flag follows the same rule as the other inputs: Nothing becomes NULL, and True
        ' or False is sent as a bit.
        If debug.HasValue Then
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' Only execution and output reading sit inside the Try, so the Finally cleanup runs
        ' whether the procedure succeeds or throws.
        Try
            ' Initialize the Command Timeout
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            ' Without a transaction, the library supplies and manages the connection. With a
            ' transaction, the command runs on that transaction's connection and within it, so its
            ' work commits or rolls back with the caller's other commands.
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve the Output Parameters
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' Output and return values are only filled in once the results have been read,
                ' which is why they are fetched after ExecuteDataSet. The DBNull check leaves
                ' return_value unchanged when the procedure gives no value.
                return_value = CType( database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32) )
            End If
            ' If the procedure leaves @Error NULL, [error] keeps whatever the caller passed in
            ' instead of becoming Nothing.
            If Not IsDBNull(database.GetParameterValue(command, "@Error")) Then
                [error] = CType( database.GetParameterValue(command, "@Error"), System.String )
            End If

            ' The DataSet holds one table per result set the procedure produced. A procedure that
            ' selects nothing yields a DataSet with no tables.
            Return returnValue
        Catch ex As Exception
            ' If an Application Exception is thrown it is returned to the client 
            Throw ex
        Finally
            ' A caller-supplied transaction owns its connection, so that connection is left open
            ' for further commands and for the commit or rollback. Only a call made without a
            ' transaction closes the connection here.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    ' The State check means an already closed connection is not closed again, for
                    ' example when the library has already closed it after filling the DataSet.
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Simplest overload: no transaction, and the default connection string from ConfigManager.
    ''' </summary>
    Public Shared Function pr_b_GetHostedAccounts(ByRef return_value As Nullable(Of Integer), ByVal p_hostedbyaccountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetHostedAccounts(Nothing, return_value, p_hostedbyaccountid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Runs outside any transaction against the named connection string, or against the default
    ''' when the name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_b_GetHostedAccounts(ByRef return_value As Nullable(Of Integer), ByVal p_hostedbyaccountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_b_GetHostedAccounts(Nothing, return_value, p_hostedbyaccountid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the given transaction, using the default connection string name.
    ''' </summary>
    Public Shared Function pr_b_GetHostedAccounts(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_hostedbyaccountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetHostedAccounts(transaction, return_value, p_hostedbyaccountid, [error], debug, Nothing)

    End Function

    Public Shared Function pr_b_GetHostedAccounts(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_hostedbyaccountid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Command
        Dim command As DbCommand = database.GetStoredProcCommand("pr_b_GetHostedAccounts")

        ' Add the Parameters
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' For example, p_hostedbyaccountid = 7 sends 7, while Nothing sends NULL; how NULL is
        ' treated is then up to the procedure.
        If p_hostedbyaccountid.HasValue Then
            database.AddParameter(command, "@p_hostedByAccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_hostedbyaccountid)
        Else
            database.AddParameter(command, "@p_hostedByAccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' The Size must be set after AddParameter, because the lookup by name finds the parameter
        ' just added; the same 4000-character limit applies to the returned error text.
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Initialize the Command Timeout
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                ' The transaction branch is what keeps this call's reads consistent with
                ' uncommitted work the caller has already done in the same transaction.
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve the Output Parameters
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType( database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32) )
            End If
            ' The lookup name must be spelled exactly as it was when added ("@error"), or the
            ' parameter will not be found.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType( database.GetParameterValue(command, "@error"), System.String )
            End If

            Return returnValue
        Catch ex As Exception
            ' If an Application Exception is thrown it is returned to the client 
            Throw ex
        Finally
            ' Cleanup is skipped under a transaction for the same ownership reason as in
            ' pr_b_GetHolidays.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_b_GetLitigation takes no business inputs. Apart from the result sets, the only value
    ''' exchanged is the procedure's return code.
    ''' </summary>
    Public Shared Function pr_b_GetLitigation(ByRef return_value As Nullable(Of Integer)) As DataSet

        Return pr_b_GetLitigation(Nothing, return_value, Nothing)

    End Function

    ''' <summary>
    ''' Named connection, no transaction; Nothing or an empty name still means the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_b_GetLitigation(ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

        Return pr_b_GetLitigation(Nothing, return_value, connectionStringName)

    End Function

    ''' <summary>
    ''' Inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_b_GetLitigation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer)) As DataSet

        Return pr_b_GetLitigation(transaction, return_value, Nothing)

    End Function

    Public Shared Function pr_b_GetLitigation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Command
        Dim command As DbCommand = database.GetStoredProcCommand("pr_b_GetLitigation")

        ' Add the Parameters
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)

        Try
            ' Initialize the Command Timeout
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve the Output Parameters
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' return_value changes only when the procedure reports a non-null return code;
                ' otherwise the caller's value is kept.
                return_value = CType( database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32) )
            End If

            Return returnValue
        Catch ex As Exception
            ' If an Application Exception is thrown it is returned to the client 
            Throw ex
        Finally
            ' Closing happens only for calls made without a transaction, matching the other
            ' procedures in the class.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' No transaction and the default connection, with both ids, the error buffer and the debug
    ''' flag.
    ''' </summary>
    Public Shared Function pr_b_GetLockDetailsByBr(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetLockDetailsByBr(Nothing, return_value, p_accountid, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' No transaction, with an explicit connection string name.
    ''' </summary>
    Public Shared Function pr_b_GetLockDetailsByBr(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_b_GetLockDetailsByBr(Nothing, return_value, p_accountid, p_orgelementid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_b_GetLockDetailsByBr(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetLockDetailsByBr(transaction, return_value, p_accountid, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_b_GetLockDetailsByBr. It sends an account id and an org element id, and
    ''' returns the result sets together with the return code and error text.
    ''' </summary>
    Public Shared Function pr_b_GetLockDetailsByBr(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Command
        Dim command As DbCommand = database.GetStoredProcCommand("pr_b_GetLockDetailsByBr")

        ' Add the Parameters
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        ' Each id is mapped on its own, so one can be NULL while the other has a value. For
        ' example, p_accountid = 3 with p_orgelementid = Nothing sends 3 and NULL.
        If p_accountid.HasValue Then
            database.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            database.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
        Else
            database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Caps the returned error text at 4000 characters, as in the other procedures.
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Initialize the Command Timeout
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve the Output Parameters
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType( database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32) )
            End If
            ' [error] is overwritten only by a non-null @error, so a caller that passed an empty
            ' string still has an empty string if the procedure writes nothing.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType( database.GetParameterValue(command, "@error"), System.String )
            End If

            Return returnValue
        Catch ex As Exception
            ' If an Application Exception is thrown it is returned to the client 
            Throw ex
        Finally
            ' Without a transaction, the connection is closed here, even when execution threw.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_b_GetMaxAccountNumber has no error parameter. The number the procedure produces comes
    ''' back through the ByRef p_outaccountnumber, alongside the return code.
    ''' </summary>
    Public Shared Function pr_b_GetMaxAccountNumber(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_outaccountnumber As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetMaxAccountNumber(Nothing, return_value, p_accountheadid, p_orgelementid, p_outaccountnumber, debug, Nothing)

    End Function

    ''' <summary>
    ''' No transaction, with a named or default connection string.
    ''' </summary>
    Public Shared Function pr_b_GetMaxAccountNumber(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_outaccountnumber As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_b_GetMaxAccountNumber(Nothing, return_value, p_accountheadid, p_orgelementid, p_outaccountnumber, debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_b_GetMaxAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_outaccountnumber As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetMaxAccountNumber(transaction, return_value, p_accountheadid, p_orgelementid, p_outaccountnumber, debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_b_GetMaxAccountNumber. It sends the account head id and org element id,
    ''' then returns the result sets and copies the output account number back into
    ''' p_outaccountnumber.
    ''' </summary>
    Public Shared Function pr_b_GetMaxAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef p_outaccountnumber As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Command
        Dim command As DbCommand = database.GetStoredProcCommand("pr_b_GetMaxAccountNumber")

        ' Add the Parameters
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountheadid)
        Else
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        If p_orgelementid.HasValue Then
            database.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_orgelementid)
        Else
            database.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' p_outaccountnumber is added directly, without a HasValue branch, and starts with the
        ' caller's current value. No Size is set, because Int32 has a fixed length.
        database.AddParameter(command, "@p_OutAccountNumber", DbType.Int32, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, p_outaccountnumber)
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Initialize the Command Timeout
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve the Output Parameters
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType( database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32) )
            End If
            ' When the procedure writes NULL, p_outaccountnumber keeps the caller's value. A
            ' caller that passed Nothing may still have Nothing afterwards, so HasValue should be
            ' checked before use.
            If Not IsDBNull(database.GetParameterValue(command, "@p_OutAccountNumber")) Then
                p_outaccountnumber = CType( database.GetParameterValue(command, "@p_OutAccountNumber"), System.Nullable(Of System.Int32) )
            End If

            Return returnValue
        Catch ex As Exception
            ' If an Application Exception is thrown it is returned to the client 
            Throw ex
        Finally
            ' The same ownership rule as elsewhere: the transaction's connection is never closed
            ' here.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' No transaction and the default connection, with an account id, a transaction date, the error
    ''' buffer and the debug flag.
    ''' </summary>
    Public Shared Function pr_b_GetModificationLogDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetModificationLogDetails(Nothing, return_value, p_accountid, p_transactiondate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' No transaction, with an explicit connection string name.
    ''' </summary>
    Public Shared Function pr_b_GetModificationLogDetails(ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_b_GetModificationLogDetails(Nothing, return_value, p_accountid, p_transactiondate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Inside the caller's transaction, on the default connection string.
    ''' </summary>
    Public Shared Function pr_b_GetModificationLogDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetModificationLogDetails(transaction, return_value, p_accountid, p_transactiondate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_b_GetModificationLogDetails. It selects by account id and date, and
    ''' returns the result sets plus the return code and error text.
    ''' </summary>
    Public Shared Function pr_b_GetModificationLogDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountid As Nullable(Of Integer), ByVal p_transactiondate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the Command
        Dim command As DbCommand = database.GetStoredProcCommand("pr_b_GetModificationLogDetails")

        ' Add the Parameters
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.Current, return_value)
        If p_accountid.HasValue Then
            database.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_accountid)
        Else
            database.AddParameter(command, "@p_AccountId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        ' The date is sent as DbType.DateTime, so any time part on the Date value goes with it,
        ' while a Nothing date becomes NULL.
        If p_transactiondate.HasValue Then
            database.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, p_transactiondate)
        Else
            database.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.Current, [error])
        ' Caps the returned error text at 4000 characters.
        command.Parameters("@error").Size = 4000

        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, String.Empty, DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Initialize the Command Timeout
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = database.ExecuteDataSet(command)
            Else
                returnValue = database.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve the Output Parameters
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType( database.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of System.Int32) )
            End If
            ' A NULL @error leaves [error] as the caller supplied it.
            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType( database.GetParameterValue(command, "@error"), System.String )
            End If

            Return returnValue
        Catch ex As Exception
            ' If an Application Exception is thrown it is returned to the client 
            Throw ex
        Finally
            ' A connection is closed only for calls made without a transaction.
            If transaction Is Nothing Then
                If Not command.Connection Is Nothing Then
                    If command.Connection.State = ConnectionState.Open Then
                        command.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' pr_b_GetNPAClassMasterName has no business inputs. Only the return code, the error text and
    ''' the debug flag are exchanged besides the result sets.
    ''' </summary>
    Public Shared Function pr_b_GetNPAClassMasterName(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_b_GetNPAClassMasterName(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' No transaction, with an explicit connection string name; Nothing is passed as the
    ''' transaction argument.
    ''' </summary>
    Public Shared Function pr_b_GetNPAClassMasterName(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_b_GetNPAClassMasterName(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Inside the caller's transaction, with no connection string name given.
    ''' </summary>
    Public Shared Function pr_b_GetNPAClassMasterName(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passes Nothing for the connection string name, which the other procedures in this class
        ' treat as the configured default connection.
        Return pr_b_GetNPAClassMasterName(transaction, return_value, [error], debug, Nothing)

    End Function


#End Region

End Class
