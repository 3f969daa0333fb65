' Wraps several SQL Server stored procedures as shared functions that each return the procedure's
' result sets as a DataSet. The overloads that take both a transaction and a connection string
' name do the work. They resolve a Database through the Enterprise Library factory and build a
' stored-procedure command. They bind a return-code slot, the procedure's inputs (a Nothing
' Nullable becomes DBNull), and 4000-character in/out strings for query text and error text. They
' then execute with or without the caller's transaction and copy the return code and strings back
' into the caller's ByRef arguments. The shorter overloads pass Nothing for the transaction and/or
' the connection name and forward to that full form.
#Region " Imports "

Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region


Partial Public Class SqlStoredProcedureExecutor

#Region " pr_p_GetSBQMaxApprovalOrgData "

    ''' <summary>
    ''' This method to get maximum approval org structure data.
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetSBQMaxApprovalOrgData(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementtypeid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Get the Database object
        Dim db As Database = Nothing

        ' An empty or Nothing name falls back to the default name held by ConfigManager, so
        ' callers may pass either to mean the configured connection.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand object
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQMaxApprovalOrgData")

        ' Although the caller's return_value is handed to AddParameter, the ReturnValue direction
        ' means nothing is sent to the server. The slot only receives the procedure's RETURN code,
        ' which is read back after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing type id is still bound, with DBNull as its value, so the parameter is present
        ' in both branches and carries SQL NULL when the caller gives no value.
        If (Not orgelementtypeid Is Nothing) Then
            db.AddParameter(command, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)
        Else
            db.AddParameter(command, "@OrgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The element id follows the same rule: Nothing becomes DBNull, and any integer, including
        ' 0, is sent as given.
        If (Not orgelementid Is Nothing) Then
            db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            db.AddParameter(command, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The in/out value starts as whatever text the caller already holds in return_query. This
        ' AddParameter overload takes no size, so the Size is set on the next line by looking the
        ' parameter up by name. That 4000 cap applies in both directions, so text the procedure
        ' writes beyond 4000 characters does not come back whole.
        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Setting Size for return_query with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@Return_Query").Size = 4000

        ' The error text uses the same in/out pattern and 4000 cap. The caller's current [error]
        ' value is sent in, and the procedure may replace it.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting Size for error with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@error").Size = 4000

        ' Debug is optional: Nothing is sent as SQL NULL rather than False, so the procedure sees
        ' no flag at all.
        If (Not debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Every step that touches the server sits inside Try, so the Finally block can close a
        ' connection opened for this call whether execution succeeds or throws.
        Try
            ' Set the Command Timeout for executing the command
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execute the command and get the DataSet
            Dim resultDataSet As DataSet
            ' Without a transaction, ExecuteDataSet gets a connection from the Database object.
            ' With a transaction, the command runs on that transaction's connection and its work
            ' commits or rolls back with the caller's other commands.
            If (transaction Is Nothing) Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Output values are readable only after execution has finished. A DBNull return code
            ' leaves the caller's return_value as it was instead of overwriting it.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, and the boxed Int32 is converted into
                ' Nullable(Of Integer) by this implicit assignment.
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' If the procedure leaves the query text NULL, the caller keeps the string it passed
            ' in. A reused variable can therefore still show an earlier value.
            If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            ' The error text works the same way: only a non-NULL value from the procedure replaces
            ' the caller's [error] string.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' The DataSet holds one table per result set the procedure returned, in order. The
            ' ByRef outputs are already updated by this point.
            Return resultDataSet

        Catch ex As Exception

            ' Failures go back to the caller. Because the outputs are copied only after a
            ' successful execution, the ByRef arguments keep their incoming values when an
            ' exception occurs.
            Throw ex

        Finally

            ' Close the connection in case no transaction
            If (transaction Is Nothing) Then
                ' The connection is closed here only when there is no transaction, because a
                ' transaction's connection belongs to the caller and must stay open for its later
                ' commands and commit or rollback. The Nothing and Open checks cover a command
                ' that never got a connection or whose connection is already closed.
                If (Not command.Connection Is Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region


#Region " pr_p_GetSBQShareHolders "

    ''' <summary>
    ''' Retrieve ShareHolders information
    ''' </summary>
    ''' <param name="applicanttypeid"></param>
    ''' <returns>DataSet</returns>

    Public Shared Function pr_p_GetSBQShareHolders( _
        ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
    ) As DataSet

        ' Shortest form: no transaction and the configured default connection. The ByRef arguments
        ' are passed straight through, so outputs set by the full overload reach this caller.
        Return pr_p_GetSBQShareHolders( _
            Nothing _
            , return_value _
            , applicanttypeid _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    Public Shared Function pr_p_GetSBQShareHolders( _
        ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Uses a named connection without a transaction; an empty name still falls back to the
        ' default in the full overload.
        Return pr_p_GetSBQShareHolders( _
            Nothing _
            , return_value _
            , applicanttypeid _
            , return_query _
            , [error] _
            , debug _
            , connectionStringName _
        )

    End Function

    Public Shared Function pr_p_GetSBQShareHolders( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
   ) As DataSet

        ' Runs inside the caller's transaction on the default connection name. The caller stays
        ' responsible for committing and closing.
        Return pr_p_GetSBQShareHolders( _
            transaction _
            , return_value _
            , applicanttypeid _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    ''' <summary>
    ''' Full overload for the shareholder procedure. It follows the same bind, execute, copy-back
    ''' and close steps as pr_p_GetSBQMaxApprovalOrgData, with a single applicant type filter.
    ''' </summary>
    Public Shared Function pr_p_GetSBQShareHolders( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Get the Database object
        Dim db As Database = Nothing

        ' Same fallback rule: Nothing and "" both select ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand object
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQShareHolders")

        ' The return code slot is bound first, as in the other procedures; the order of parameters
        ' in the collection does not affect named stored-procedure binding.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The name is bound exactly as @applicanttypeId. A Nothing applicant type goes to the
        ' procedure as NULL, so the same call works with or without a filter value.
        If (Not applicanttypeid Is Nothing) Then
            db.AddParameter(command, "@applicanttypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, applicanttypeid)
        Else
            db.AddParameter(command, "@applicanttypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The query text starts from the caller's return_query and is capped at 4000 characters by
        ' the next line.
        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Setting Size for return_query with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@Return_Query").Size = 4000

        ' The error string gets the same 4000 cap and in/out treatment.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting Size for error with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@error").Size = 4000

        ' A Nothing debug flag is sent as NULL, not False.
        If (Not debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The timeout comes from configuration for every call rather than from the caller.
        Try
            ' Set the Command Timeout for executing the command
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execute the command and get the DataSet
            Dim resultDataSet As DataSet
            ' A given transaction decides the connection; without one, the Database object
            ' supplies it.
            If (transaction Is Nothing) Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is copied back only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' A NULL query text keeps the caller's earlier value.
            If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            ' A NULL error text keeps the caller's earlier value as well. Callers should clear
            ' [error] before the call if they test it afterwards.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            ' All ByRef outputs are set by the time the DataSet is returned.
            Return resultDataSet

        Catch ex As Exception

            ' Exceptions propagate unchanged in type, and the outputs above are skipped.
            Throw ex

        Finally

            ' Close the connection in case no transaction
            If (transaction Is Nothing) Then
                ' The connection is closed only when this call owned it, that is, when no
                ' transaction was passed.
                If (Not command.Connection Is Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region " pr_p_GetSBQSocietyMembers "

    ''' <summary>
    ''' Retriving SBQSocietyMembers
    ''' </summary>
    ''' <param name="applicanttypeid">applicant type id</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetSBQSocietyMembers( _
                                       ByRef return_value As Nullable(Of Integer) _
                                       , ByVal applicanttypeid As Nullable(Of Integer) _
                                       , ByRef return_query As String _
                                       , ByRef [error] As String _
                                       , ByVal debug As Nullable(Of Boolean) _
                                   ) As DataSet

        ' Society-member variant with no transaction and the default connection; it forwards every
        ' ByRef argument so the outputs reach the caller.
        Return pr_p_GetSBQSocietyMembers( _
            Nothing _
            , return_value _
            , applicanttypeid _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    Public Shared Function pr_p_GetSBQSocietyMembers( _
        ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Named connection, no transaction.
        Return pr_p_GetSBQSocietyMembers( _
            Nothing _
            , return_value _
            , applicanttypeid _
            , return_query _
            , [error] _
            , debug _
            , connectionStringName _
        )

    End Function

    Public Shared Function pr_p_GetSBQSocietyMembers( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
   ) As DataSet

        ' Caller's transaction, default connection name.
        Return pr_p_GetSBQSocietyMembers( _
            transaction _
            , return_value _
            , applicanttypeid _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    ''' <summary>
    ''' Full overload for the society-member procedure. Its parameters and steps match
    ''' pr_p_GetSBQShareHolders, so only the procedure name differs.
    ''' </summary>
    Public Shared Function pr_p_GetSBQSocietyMembers( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByVal applicanttypeid As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Get the Database object
        Dim db As Database = Nothing

        ' Nothing or "" selects the configured default connection.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand object
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQSocietyMembers")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (Not applicanttypeid Is Nothing) Then
            ' A Nothing applicant type id is sent as NULL.
            db.AddParameter(command, "@applicanttypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, applicanttypeid)
        Else
            db.AddParameter(command, "@applicanttypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Size is set right after AddParameter so the 4000-character cap applies to the returned
        ' query text.
        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Setting Size for return_query with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting Size for error with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@error").Size = 4000

        ' Debug follows the Nothing-to-NULL rule used throughout.
        If (Not debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing the command
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execute the command and get the DataSet
            Dim resultDataSet As DataSet
            ' Choosing between the two ExecuteDataSet forms is what lets the same method run alone
            ' or inside a larger transaction.
            If (transaction Is Nothing) Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' Only non-NULL outputs overwrite the caller's values.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return resultDataSet

        Catch ex As Exception

            ' The outputs are left untouched on failure.
            Throw ex

        Finally

            ' Close the connection in case no transaction
            If (transaction Is Nothing) Then
                ' Only the connection used without a transaction is closed here.
                If (Not command.Connection Is Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region " pr_p_GetSBQSpecialProject "

    ''' <summary>
    ''' Special-project lookup on the default connection with no transaction. The procedure takes no
    ''' filter, so the only inputs are the in/out strings and the debug flag.
    ''' </summary>
    Public Shared Function pr_p_GetSBQSpecialProject( _
        ByRef return_value As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
    ) As DataSet

        Return pr_p_GetSBQSpecialProject( _
            Nothing _
            , return_value _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    ''' <summary>
    ''' Same lookup on a named connection.
    ''' </summary>
    Public Shared Function pr_p_GetSBQSpecialProject( _
        ByRef return_value As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        Return pr_p_GetSBQSpecialProject( _
            Nothing _
            , return_value _
            , return_query _
            , [error] _
            , debug _
            , connectionStringName _
        )

    End Function

    ''' <summary>
    ''' Same lookup inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSBQSpecialProject( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
    ) As DataSet

        Return pr_p_GetSBQSpecialProject( _
            transaction _
            , return_value _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    ''' <summary>
    ''' Full overload for the special-project procedure. Apart from having no filter parameters, its
    ''' steps match the other full overloads.
    ''' </summary>
    Public Shared Function pr_p_GetSBQSpecialProject( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Get the Database object
        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand object
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSBQSpecialProject")

        ' The return code slot is filled after execution, whatever value return_value had going
        ' in.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The caller's return_query is sent in, and the procedure's text comes back capped at 4000
        ' characters.
        db.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Setting Size for return_query with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@Return_Query").Size = 4000

        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting Size for error with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@error").Size = 4000

        ' The debug flag is the only optional input, and Nothing becomes SQL NULL.
        If (Not debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing the command
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execute the command and get the DataSet
            Dim resultDataSet As DataSet
            ' With no transaction, the Database object provides the connection for this call.
            If (transaction Is Nothing) Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' A NULL query text leaves the caller's string as it was.
            If Not IsDBNull(db.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return resultDataSet

        Catch ex As Exception

            ' On failure the ByRef outputs keep their incoming values.
            Throw ex

        Finally

            ' Close the connection in case no transaction
            If (transaction Is Nothing) Then
                ' The connection is closed only when no transaction was passed.
                If (Not command.Connection Is Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region " pr_p_GetSPLoanPurpose "

    ''' <summary>
    ''' Pr_p_GetSPLoanPurpose
    ''' </summary>
    ''' <param name="error">error</param>
    ''' <returns>all loan purpose</returns>
    Public Shared Function pr_p_GetSPLoanPurpose( _
        ByRef return_value As Nullable(Of Integer) _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
    ) As DataSet

        ' Loan-purpose lookup with the default connection and no transaction. This procedure has
        ' no query-text output, so only the return code and error text come back.
        Return pr_p_GetSPLoanPurpose( _
            Nothing _
            , return_value _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    Public Shared Function pr_p_GetSPLoanPurpose( _
        ByRef return_value As Nullable(Of Integer) _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Named connection, no transaction.
        Return pr_p_GetSPLoanPurpose( _
            Nothing _
            , return_value _
            , [error] _
            , debug _
            , connectionStringName _
        )

    End Function

    Public Shared Function pr_p_GetSPLoanPurpose( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
    ) As DataSet

        ' Caller's transaction, default connection name.
        Return pr_p_GetSPLoanPurpose( _
            transaction _
            , return_value _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

    ''' <summary>
    ''' Full overload for the loan-purpose procedure, with the same execute, copy-back and close
    ''' steps as the others but only two outputs.
    ''' </summary>
    Public Shared Function pr_p_GetSPLoanPurpose( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Get the Database object
        Dim db As Database = Nothing

        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Create the DbCommand object
        Dim command As DbCommand = db.GetStoredProcCommand("pr_p_GetSPLoanPurpose")

        ' Return code slot, read back after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Error text is the only string output; it is capped at 4000 characters by the next line.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting Size for error with InputOutput Parameter, with less side can not get the complete value  ).
        command.Parameters("@error").Size = 4000

        ' The flag is bound as lowercase @debug, unlike the @Debug used by the other procedures.
        ' Nothing is sent as NULL.
        If (Not debug Is Nothing) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' Set the Command Timeout for executing the command
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Execute the command and get the DataSet
            Dim resultDataSet As DataSet
            ' The transaction, when given, supplies the connection.
            If (transaction Is Nothing) Then
                resultDataSet = db.ExecuteDataSet(command)
            Else
                resultDataSet = db.ExecuteDataSet(command, transaction)
            End If

            ' A DBNull return code leaves return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' A NULL error text leaves the caller's string unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return resultDataSet

        Catch ex As Exception

            ' Failures reach the caller with both outputs untouched.
            Throw ex

        Finally

            ' Close the connection in case no transaction
            If (transaction Is Nothing) Then
                ' The connection is closed only when this call ran without a transaction.
                If (Not command.Connection Is Nothing) Then
                    If (command.Connection.State = ConnectionState.Open) Then
                        command.Connection.Close()
                    End If
                End If
            End If

        End Try

    End Function

#End Region

#Region " pr_p_GetSQAnnexColumn "

    ''' <summary>
    ''' Pr_p_GetSQAnnexColumn 
    ''' </summary>
    ''' <param name="annexid">annexid</param>
    ''' <param name="coltypeid">coltypeid</param>
    ''' <param name="notincolid">notincolid</param>
    ''' <param name="selectmode">selectmode</param>
    ''' <returns>DataSet</returns>
    Public Shared Function pr_p_GetSQAnnexColumn( _
                            ByRef return_value As Nullable(Of Integer) _
                            , ByVal annexid As Nullable(Of Integer) _
                            , ByVal coltypeid As String _
                            , ByVal notincolid As Nullable(Of Integer) _
                            , ByVal selectmode As String _
                            , ByRef return_query As String _
                            , ByRef [error] As String _
                            , ByVal debug As Nullable(Of Boolean) _
                        ) As DataSet
        ' Annex-column lookup with no transaction and the default connection. coltypeid and
        ' selectmode are strings passed through exactly as given, and the two Nullable ids keep
        ' their Nothing values for the full overload to handle.
        Return pr_p_GetSQAnnexColumn( _
            Nothing _
            , return_value _
            , annexid _
            , coltypeid _
            , notincolid _
            , selectmode _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )
    End Function

    Public Shared Function pr_p_GetSQAnnexColumn( _
        ByRef return_value As Nullable(Of Integer) _
        , ByVal annexid As Nullable(Of Integer) _
        , ByVal coltypeid As String _
        , ByVal notincolid As Nullable(Of Integer) _
        , ByVal selectmode As String _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
        , ByVal connectionStringName As String _
    ) As DataSet

        ' Same lookup on a named connection; Nothing is supplied for the transaction.
        Return pr_p_GetSQAnnexColumn( _
            Nothing _
            , return_value _
            , annexid _
            , coltypeid _
            , notincolid _
            , selectmode _
            , return_query _
            , [error] _
            , debug _
            , connectionStringName _
        )

    End Function

    Public Shared Function pr_p_GetSQAnnexColumn( _
        ByVal transaction As System.Data.Common.DbTransaction _
        , ByRef return_value As Nullable(Of Integer) _
        , ByVal annexid As Nullable(Of Integer) _
        , ByVal coltypeid As String _
        , ByVal notincolid As Nullable(Of Integer) _
        , ByVal selectmode As String _
        , ByRef return_query As String _
        , ByRef [error] As String _
        , ByVal debug As Nullable(Of Boolean) _
    ) As DataSet

        ' Same lookup inside the caller's transaction. Nothing is supplied for the connection
        ' name, so the configured default applies if the full overload follows the same fallback
        ' rule as the others.
        Return pr_p_GetSQAnnexColumn( _
            transaction _
            , return_value _
            , annexid _
            , coltypeid _
            , notincolid _
            , selectmode _
            , return_query _
            , [error] _
            , debug _
            , Nothing _
        )

    End Function

#End Region

End Class
