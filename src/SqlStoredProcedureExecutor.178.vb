' Runs five reporting stored procedures as shared functions, each returning the procedure's result
' sets as a DataSet and copying its output values back through ByRef arguments. Four of the five
' procedures come with four overloads, where three thin overloads forward to the full one with
' Nothing for the transaction, the connection string name or both. The full overload picks a
' Database from the named connection string or the configured default, and builds a command whose
' nullable inputs become DBNull when empty. It adds two 4000-character InputOutput text
' parameters, executes with the configured timeout and copies back each output that is not DBNull.
' No state is shared between calls: every call creates its own Database and command, and closes
' its connection unless a caller's transaction owns it.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Constants
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " Public Methods "
    #Region "pr_rp_GetGroupsOnReportItem"
        ''' <summary>
        ''' Full implementation for this procedure, taking an optional transaction and connection
        ''' string name. Passing Nothing for transaction runs on the Database's own connection, and
        ''' passing Nothing or "" for connectionStringName uses the configured default. The DataSet
        ''' holds whatever result sets the procedure selects, and return_value, return_query and
        ''' [error] are updated in place only when the procedure returns a non-null value for them.
        ''' </summary>
        Public Shared Function pr_rp_GetGroupsOnReportItem(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim _db As Database
            ' String.IsNullOrEmpty treats both Nothing and "" as "use the default", so callers
            ' need not distinguish them; any other name must exist in configuration or
            ' CreateDatabase fails before any parameter is built.
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The command text is the procedure name, so the command is sent as a stored procedure
            ' call and parameters are bound by their @ names rather than by position.
            Dim _dbCommand As DbCommand = _db.GetStoredProcCommand("pr_rp_GetGroupsOnReportItem")
            ' A ReturnValue parameter is output only, so the incoming return_value is not sent to
            ' the server; it only receives the procedure's integer return code after execution.
            _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


            ' Each nullable input maps to DBNull when it has no value, so the procedure sees SQL
            ' NULL. For example, reportid = Nothing sends NULL, while reportid = 12 sends 12.
            If reportid.HasValue Then
                _db.AddParameter(_dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, reportid)
            Else
                _db.AddParameter(_dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' @Return_Query is InputOutput, so the caller's current string is sent in and the
            ' procedure may replace it; what comes back is written to return_query below.
            _db.AddParameter(_dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
            ' Size must be set for a variable-length output parameter, or the provider has no
            ' buffer length for the returned text; 4000 caps the text exchanged in either
            ' direction at 4000 characters.
            _dbCommand.Parameters("@Return_Query").Size = 4000

            ' @error follows the same InputOutput pattern and 4000-character cap as @Return_Query,
            ' giving the procedure a channel for error text without raising an exception.
            _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            _dbCommand.Parameters("@error").Size = 4000

            ' debug is sent as a nullable bit; leaving it empty sends NULL, so the procedure's own
            ' handling of NULL decides the behaviour rather than a default of False here.
            If debug.HasValue Then
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                ' CommandTimeout is in seconds and comes from configuration for every call, so a
                ' long-running report fails with a timeout exception at the same limit across all
                ' these procedures.
                _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim _updatedRowCount As DataSet
                ' Without a transaction, ExecuteDataSet runs the command on a connection managed
                ' by the Database object. With one, the command joins the transaction's connection
                ' so it sees uncommitted work, and the commit or rollback stays with the caller.
                If transaction Is Nothing Then
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand)
                Else
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand, transaction)
                End If

                ' Output values are read only after execution has finished, because SqlClient
                ' fills output and return parameters only once the results have been consumed,
                ' which ExecuteDataSet does by loading every result set.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If

                ' A DBNull output leaves return_query unchanged. For example, if the caller passed
                ' "abc" and the procedure set @Return_Query to NULL, return_query still holds
                ' "abc" after the call.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@Return_Query")) Then
                    return_query = CType(_db.GetParameterValue(_dbCommand, "@Return_Query"), String)
                End If

                ' The same DBNull guard applies to [error], so a caller that wants to detect new
                ' error text should clear the variable before calling.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@error")) Then
                    [error] = CType(_db.GetParameterValue(_dbCommand, "@error"), String)
                End If

                ' The DataSet is returned from inside Try, so the Finally block still runs before
                ' control reaches the caller.
                Return _updatedRowCount
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was passed; under a
                ' transaction the connection belongs to the caller, and closing it would end the
                ' transaction before the caller commits.
                If transaction Is Nothing Then
                    ' These checks allow for the Database having already closed or released the
                    ' connection after ExecuteDataSet, so Close is called only on a connection
                    ' that is still open.
                    If Not _dbCommand.Connection Is Nothing Then
                        If _dbCommand.Connection.State = ConnectionState.Open Then
                            _dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

    #End Region

    #Region "pr_rp_GetReportItemsDetails"
        ''' <summary>
        ''' Simplest overload: no transaction and the default connection string, so it forwards
        ''' Nothing for both to the full overload, and the ByRef outputs flow back through that
        ''' call.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsDetails(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsDetails(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Same as the previous overload but with a chosen connection string name; an empty name
        ''' still falls back to the configured default in the full overload.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsDetails(ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsDetails(Nothing, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, connectionStringName)
            Return retVal
        End Function

        ''' <summary>
        ''' Runs inside the caller's transaction on the default connection string; the transaction
        ''' must already be open, and its connection is left open afterwards.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsDetails(transaction, return_value, mainreportid, dateupto, orgelementid, p_showrecord, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Full implementation: it builds the command with four nullable filters plus the shared
        ''' query, error and debug parameters, executes it and copies the outputs back, following
        ''' the same steps as the other full overloads in this class.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal mainreportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByVal p_showrecord As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim _db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The command name matches the procedure name exactly; renaming the procedure in the
            ' database requires changing this string, since nothing else links the two.
            Dim _dbCommand As DbCommand = _db.GetStoredProcCommand("pr_rp_GetReportItemsDetails")
            _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


            ' Every filter here is optional at this layer: an empty value is sent as NULL rather
            ' than being rejected, so it is the procedure that decides what a NULL filter means.
            If mainreportid.HasValue Then
                _db.AddParameter(_dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, mainreportid)
            Else
                _db.AddParameter(_dbCommand, "@MainReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' DbType.DateTime sends the full date and time; for example, dateupto = 31 Mar at
            ' 00:00 passes midnight, not the end of that day.
            If dateupto.HasValue Then
                _db.AddParameter(_dbCommand, "@Dateupto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
            Else
                _db.AddParameter(_dbCommand, "@Dateupto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            If orgelementid.HasValue Then
                _db.AddParameter(_dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
            Else
                _db.AddParameter(_dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' p_showrecord is passed straight through as an Int32, or NULL when empty, with no
            ' range check here.
            If p_showrecord.HasValue Then
                _db.AddParameter(_dbCommand, "@p_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_showrecord)
            Else
                _db.AddParameter(_dbCommand, "@p_ShowRecord", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' Same 4000-character InputOutput handling as in the other procedures; text longer
            ' than that limit is cut at the Size boundary.
            _db.AddParameter(_dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
            _dbCommand.Parameters("@Return_Query").Size = 4000

            _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            _dbCommand.Parameters("@error").Size = 4000

            If debug.HasValue Then
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                ' The timeout is set inside Try, just before execution, so a failure reading the
                ' configured value also passes through the Finally cleanup.
                _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim _updatedRowCount As DataSet
                ' The transaction argument alone selects the execution path; connectionStringName
                ' only chooses the Database, and the transaction's own connection is used once one
                ' is supplied.
                If transaction Is Nothing Then
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand)
                Else
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand, transaction)
                End If

                ' CType unboxes the returned Int32 into a Nullable(Of Int32), so return_value ends
                ' up with a value whenever the procedure ran to completion and returned a code.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@Return_Query")) Then
                    return_query = CType(_db.GetParameterValue(_dbCommand, "@Return_Query"), String)
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@error")) Then
                    [error] = CType(_db.GetParameterValue(_dbCommand, "@error"), String)
                End If

                Return _updatedRowCount
            Catch ex As Exception
                Throw ex
            Finally
                ' Cleanup runs on both success and exception, so a failed call without a
                ' transaction does not leave its connection open.
                If transaction Is Nothing Then
                    If Not _dbCommand.Connection Is Nothing Then
                        If _dbCommand.Connection.State = ConnectionState.Open Then
                            _dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

    #End Region

    #Region "pr_rp_GetReportItemsGroups"
        ''' <summary>
        ''' Default-connection, no-transaction overload; it forwards to the full overload and
        ''' returns that call's DataSet unchanged.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroups(ByRef return_value As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroups(Nothing, return_value, reportid, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Forwards the given connection string name with no transaction; an unknown name makes
        ''' CreateDatabase fail before anything is executed.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroups(ByRef return_value As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroups(Nothing, return_value, reportid, return_query, [error], debug, connectionStringName)
            Return retVal
        End Function

        ''' <summary>
        ''' Transactional overload on the default connection string; the caller must commit or roll
        ''' back afterwards, because nothing here does either.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroups(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroups(transaction, return_value, reportid, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Full implementation for the group listing: a single optional report id plus the shared
        ''' return code, query text, error text and debug parameters.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroups(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim _db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' A fresh command is created for each call and is not reused, so parameters never
            ' carry over from an earlier call.
            Dim _dbCommand As DbCommand = _db.GetStoredProcCommand("pr_rp_GetReportItemsGroups")
            _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


            ' An empty reportid is sent as NULL, not 0; for example, reportid = Nothing reaches
            ' the procedure as NULL.
            If reportid.HasValue Then
                _db.AddParameter(_dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, reportid)
            Else
                _db.AddParameter(_dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' The return_query value passed in is sent as the input half of the parameter, so
            ' whatever text the caller holds is visible to the procedure.
            _db.AddParameter(_dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
            _dbCommand.Parameters("@Return_Query").Size = 4000

            _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            _dbCommand.Parameters("@error").Size = 4000

            If debug.HasValue Then
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim _updatedRowCount As DataSet
                ' ExecuteDataSet fills one table per result set the procedure returns, so the
                ' table count and order in the DataSet follow the procedure's SELECT statements.
                If transaction Is Nothing Then
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand)
                Else
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand, transaction)
                End If

                ' If execution throws, none of the ByRef outputs are assigned and they keep the
                ' caller's original values.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@Return_Query")) Then
                    return_query = CType(_db.GetParameterValue(_dbCommand, "@Return_Query"), String)
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@error")) Then
                    [error] = CType(_db.GetParameterValue(_dbCommand, "@error"), String)
                End If

                Return _updatedRowCount
            Catch ex As Exception
                Throw ex
            Finally
                ' With a transaction the connection is deliberately left open so that later calls
                ' can pass the same transaction.
                If transaction Is Nothing Then
                    If Not _dbCommand.Connection Is Nothing Then
                        If _dbCommand.Connection.State = ConnectionState.Open Then
                            _dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

    #End Region

    #Region "pr_rp_GetReportItemsGroupsAccountHeads"
        ''' <summary>
        ''' Simplest overload for account heads by group: no transaction and the default connection
        ''' string.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeads(ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroupsAccountHeads(Nothing, return_value, groupid, orgelementid, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Chooses a connection string by name and runs without a transaction.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeads(ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroupsAccountHeads(Nothing, return_value, groupid, orgelementid, return_query, [error], debug, connectionStringName)
            Return retVal
        End Function

        ''' <summary>
        ''' Runs under the caller's transaction using the default connection string.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroupsAccountHeads(transaction, return_value, groupid, orgelementid, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Full implementation taking a group id and an organisation element id, each optional and
        ''' sent as NULL when empty.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeads(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim _db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The procedure name is sent as the command text; if it is missing from the database,
            ' the failure surfaces from ExecuteDataSet and is rethrown to the caller.
            Dim _dbCommand As DbCommand = _db.GetStoredProcCommand("pr_rp_GetReportItemsGroupsAccountHeads")
            _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


            ' groupid and orgelementid are handled independently, so any combination can be NULL;
            ' for example, groupid = 4 and orgelementid = Nothing sends 4 and NULL.
            If groupid.HasValue Then
                _db.AddParameter(_dbCommand, "@GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, groupid)
            Else
                _db.AddParameter(_dbCommand, "@GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            If orgelementid.HasValue Then
                _db.AddParameter(_dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
            Else
                _db.AddParameter(_dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' The query and error parameters are added after the filters, matching the order used
            ' by every procedure in this class, though SqlClient binds them by name.
            _db.AddParameter(_dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
            _dbCommand.Parameters("@Return_Query").Size = 4000

            _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            _dbCommand.Parameters("@error").Size = 4000

            If debug.HasValue Then
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' Exceptions caught here are rethrown to the caller, so this method reports failures
            ' by exception, while the procedure's own errors come back through [error] and
            ' return_value.
            Try
                _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim _updatedRowCount As DataSet
                If transaction Is Nothing Then
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand)
                Else
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand, transaction)
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@Return_Query")) Then
                    return_query = CType(_db.GetParameterValue(_dbCommand, "@Return_Query"), String)
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@error")) Then
                    [error] = CType(_db.GetParameterValue(_dbCommand, "@error"), String)
                End If

                Return _updatedRowCount
            Catch ex As Exception
                Throw ex
            Finally
                ' Finally closes a connection this call owns; a transaction's connection is left
                ' open for the caller.
                If transaction Is Nothing Then
                    If Not _dbCommand.Connection Is Nothing Then
                        If _dbCommand.Connection.State = ConnectionState.Open Then
                            _dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

    #End Region

    #Region "pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate"
        ''' <summary>
        ''' Simplest overload for account heads filtered by report date: no transaction and the
        ''' default connection string.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(Nothing, return_value, groupid, p_reportid, dateupto, orgelementid, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Chooses a connection string by name, without a transaction.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(Nothing, return_value, groupid, p_reportid, dateupto, orgelementid, return_query, [error], debug, connectionStringName)
            Return retVal
        End Function

        ''' <summary>
        ''' Runs under the caller's transaction on the default connection string.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
            Dim retVal As DataSet = pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(transaction, return_value, groupid, p_reportid, dateupto, orgelementid, return_query, [error], debug, Nothing)
            Return retVal
        End Function

        ''' <summary>
        ''' Full implementation; it extends the group account-head lookup with a report id and an
        ''' upper date, and each of the four filters is optional.
        ''' </summary>
        Public Shared Function pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal groupid As System.Nullable(Of Int32), ByVal p_reportid As System.Nullable(Of Int32), ByVal dateupto As System.Nullable(Of DateTime), ByVal orgelementid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
            Dim _db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                _db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                _db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            ' The command targets the date-aware procedure, so the same group and organisation
            ' element can give different rows depending on dateupto.
            Dim _dbCommand As DbCommand = _db.GetStoredProcCommand("pr_rp_GetReportItemsGroupsAccountHeadsWithReportdate")
            _db.AddParameter(_dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


            If groupid.HasValue Then
                _db.AddParameter(_dbCommand, "@GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, groupid)
            Else
                _db.AddParameter(_dbCommand, "@GroupId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' The parameter name is @p_reportId, unlike @ReportId in the other procedures; it must
            ' match the procedure's own parameter name, or SqlClient reports an unknown parameter.
            If p_reportid.HasValue Then
                _db.AddParameter(_dbCommand, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_reportid)
            Else
                _db.AddParameter(_dbCommand, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' An empty dateupto is sent as NULL rather than today's date, so no date cutoff is
            ' chosen here.
            If dateupto.HasValue Then
                _db.AddParameter(_dbCommand, "@Dateupto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, dateupto)
            Else
                _db.AddParameter(_dbCommand, "@Dateupto", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            If orgelementid.HasValue Then
                _db.AddParameter(_dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
            Else
                _db.AddParameter(_dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' As elsewhere, the query text travels both ways and is capped at 4000 characters.
            _db.AddParameter(_dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
            _dbCommand.Parameters("@Return_Query").Size = 4000

            _db.AddParameter(_dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            _dbCommand.Parameters("@error").Size = 4000

            If debug.HasValue Then
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                _db.AddParameter(_dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' The execution block is the same as in the other full overloads: it sets the timeout,
            ' executes with or without the transaction, copies back the non-null outputs and then
            ' cleans up.
            Try
                _dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim _updatedRowCount As DataSet
                If transaction Is Nothing Then
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand)
                Else
                    _updatedRowCount = _db.ExecuteDataSet(_dbCommand, transaction)
                End If

                ' The return code is copied only when it is not DBNull, so on a normal completion
                ' return_value is overwritten with the procedure's code.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE")) Then
                    return_value = CType(_db.GetParameterValue(_dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If

                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@Return_Query")) Then
                    return_query = CType(_db.GetParameterValue(_dbCommand, "@Return_Query"), String)
                End If

                ' [error] keeps the caller's value unless the procedure sends back non-null text.
                If Not IsDBNull(_db.GetParameterValue(_dbCommand, "@error")) Then
                    [error] = CType(_db.GetParameterValue(_dbCommand, "@error"), String)
                End If

                Return _updatedRowCount
            Catch ex As Exception
                Throw ex
            Finally
                ' When no transaction was given, any connection still open is closed here; under a
                ' transaction the connection is left open for the caller.
                If transaction Is Nothing Then
                    If Not _dbCommand.Connection Is Nothing Then
                        If _dbCommand.Connection.State = ConnectionState.Open Then
                            _dbCommand.Connection.Close()
                        End If
                    End If
                End If
            End Try
        End Function

    #End Region

#End Region

End Class
