' Wraps several stored procedures so callers can run each one and get back its result sets as a
' DataSet. Each procedure has a family of overloads. The shorter ones fill in Nothing for the
' transaction and/or connection name and forward to the fullest overload, which does all the work.
' That overload chooses a Database, builds the command and its parameters, and runs it inside or
' outside a caller's transaction. It then copies the procedure's return code and @error text back
' through ByRef arguments. No state is shared between calls, since every call creates its own
' Database and command.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

 
Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Runs pr_p_GetEmployeeCount and returns every result set it produces; return_value and
    ''' [error] are written back only after the procedure has run. A non-Nothing transaction makes
    ''' the command join that transaction, and the caller then owns its connection and its commit or
    ''' rollback.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeCount(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        ' The connection name decides which configured database is used: Nothing or an empty name
        ' falls back to ConfigManager.ConnectionStringName, and any other name must match a
        ' configured connection string or the factory throws before any parameter is built.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored-procedure call, so every parameter below is bound by its name
        ' rather than by its position.
        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetEmployeeCount")

        ' A ReturnValue parameter ignores the value passed in, so return_value is only a
        ' placeholder here; the procedure's RETURN code is read back after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull so the procedure receives SQL NULL, e.g.
        ' orgelementid = 17 sends 17, while orgelementid = Nothing sends NULL.
        If orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid.Value)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput, so the caller's current text goes in and the procedure may
        ' replace it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output string needs a non-zero Size before execution, and 4000 caps
        ' how much error text can come back.
        dbCommand.Parameters("@error").Size = 4000
        ' Debug follows the same null rule as the other inputs: if it has no value, SQL NULL is
        ' sent and the procedure applies its own handling for that case.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration, so every procedure wrapped here shares one
            ' limit rather than a per-call value.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet__1 As DataSet
            ' Without a transaction, the library handles the connection itself; with one, the
            ' command runs on that transaction's connection so it sees uncommitted work.
            If transaction Is Nothing Then
                dataSet__1 = db.ExecuteDataSet(dbCommand)
            Else
                dataSet__1 = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Output values are only available after execution. A DBNull result leaves the
            ' caller's variable unchanged, e.g. a return_value passed in as 5 stays 5 if nothing
            ' comes back.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' CStr converts the returned object to a String. When @error comes back NULL, [error]
            ' keeps whatever the caller passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return dataSet__1
        Catch ex As Exception
            ' Any failure propagates to the caller. Because the ByRef copies above run only after
            ' a successful execution, return_value and [error] are then left as they were passed
            ' in.
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given, because a transaction's
            ' connection must stay open for the caller's later commands and final commit or
            ' rollback.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest overload: runs on the default configured connection with no transaction, by
    ''' forwarding Nothing for both to the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeData(ByRef return_value As Nullable(Of Integer), orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetEmployeeData(Nothing, return_value, orgelementid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Uses the named connection without a transaction; a Nothing or empty name still resolves to
    ''' the configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeData(ByRef return_value As Nullable(Of Integer), orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetEmployeeData(Nothing, return_value, orgelementid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Joins the caller's transaction and passes Nothing for the name. The Database is still
    ''' created from the default configured name, so that name should point at the same database the
    ''' transaction's connection uses.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeData(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetEmployeeData(transaction, return_value, orgelementid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Full overload for pr_p_GetEmployeeData. It takes the same single input as the count
    ''' procedure and follows the same build, execute and read-back order: the connection name is
    ''' resolved, parameters are added, the command is run, and output values are copied to the
    ''' ByRef arguments.
    ''' </summary>
    Public Shared Function pr_p_GetEmployeeData(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetEmployeeData")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @OrgElementId is sent as an Int32 value, or as SQL NULL when orgelementid has no value.
        If orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid.Value)
        Else
            db.AddParameter(dbCommand, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] text is sent in, and the buffer is sized to 4000 so a replacement
        ' message can come back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet__1 As DataSet
            ' The transaction argument alone decides whether the command runs standalone or inside
            ' the caller's unit of work.
            If transaction Is Nothing Then
                dataSet__1 = db.ExecuteDataSet(dbCommand)
            Else
                dataSet__1 = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' The return code is copied back only when it is not DBNull, so the caller should
            ' preset return_value to a value it can tell apart from real results.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return dataSet__1
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing here is skipped for transactional calls; the caller must close or dispose
            ' the transaction's connection itself.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_p_GetExistingClient on the default connection with no transaction. Both IDs may be
    ''' Nothing, and each one becomes SQL NULL independently.
    ''' </summary>
    Public Shared Function pr_p_GetExistingClient(ByRef return_value As Nullable(Of Integer), p_targetmarketid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetExistingClient(Nothing, return_value, p_targetmarketid, p_orgelementid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Forwards the given connection name and a Nothing transaction to the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetExistingClient(ByRef return_value As Nullable(Of Integer), p_targetmarketid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetExistingClient(Nothing, return_value, p_targetmarketid, p_orgelementid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction while using the default configured connection name.
    ''' </summary>
    Public Shared Function pr_p_GetExistingClient(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_targetmarketid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetExistingClient(transaction, return_value, p_targetmarketid, p_orgelementid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Full overload for pr_p_GetExistingClient. It is the only one here with two ID inputs, and
    ''' each is converted to a value or NULL on its own.
    ''' </summary>
    Public Shared Function pr_p_GetExistingClient(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_targetmarketid As Nullable(Of Integer), p_orgelementid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetExistingClient")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Target market ID: for example, p_targetmarketid = 3 with p_orgelementid = Nothing sends
        ' @p_targetMarketId = 3 and @p_orgElementId = NULL.
        If p_targetmarketid.HasValue Then
            db.AddParameter(dbCommand, "@p_targetMarketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_targetmarketid.Value)
        Else
            db.AddParameter(dbCommand, "@p_targetMarketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The org element ID is handled independently of the target market ID, so any mix of
        ' present and missing values reaches the procedure.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid.Value)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The same 4000-character InputOutput error channel is used as in the other wrappers, so
        ' messages longer than the Size cannot be returned whole.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet__1 As DataSet
            ' Execution and the read-back of outputs happen in this order; reading parameters
            ' before ExecuteDataSet would yield nothing useful.
            If transaction Is Nothing Then
                dataSet__1 = db.ExecuteDataSet(dbCommand)
            Else
                dataSet__1 = db.ExecuteDataSet(dbCommand, transaction)
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' The error text replaces the caller's value only when the procedure returns a
            ' non-NULL string.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return dataSet__1
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open for transactional callers and closed otherwise if it is
            ' still open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_p_GetHoZoBr on the default connection with no transaction, passing only a loan case
    ''' ID.
    ''' </summary>
    Public Shared Function pr_p_GetHoZoBr(ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetHoZoBr(Nothing, return_value, loancaseid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Forwards the connection name and a Nothing transaction to the full overload.
    ''' </summary>
    Public Shared Function pr_p_GetHoZoBr(ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetHoZoBr(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Enlists the call in the caller's transaction and uses the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetHoZoBr(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetHoZoBr(transaction, return_value, loancaseid, [error], debug, Nothing)
        Return _result
    End Function

    Public Shared Function pr_p_GetHoZoBr(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), loancaseid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetHoZoBr")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The loan case ID becomes an Int32 value, or SQL NULL when it has no value.
        If loancaseid.HasValue Then
            db.AddParameter(dbCommand, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid.Value)
        Else
            db.AddParameter(dbCommand, "@loanCaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet__1 As DataSet
            ' The call runs standalone unless a transaction was supplied.
            If transaction Is Nothing Then
                dataSet__1 = db.ExecuteDataSet(dbCommand)
            Else
                dataSet__1 = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Outputs are copied to the ByRef arguments only when they are non-NULL, and only
            ' after a successful run.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return dataSet__1
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call was not part of a caller's transaction.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_p_GetImage on the default connection with no transaction, keyed by applicant ID.
    ''' </summary>
    Public Shared Function pr_p_GetImage(ByRef return_value As Nullable(Of Integer), applicantid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetImage(Nothing, return_value, applicantid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Forwards the named connection with a Nothing transaction.
    ''' </summary>
    Public Shared Function pr_p_GetImage(ByRef return_value As Nullable(Of Integer), applicantid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetImage(Nothing, return_value, applicantid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Runs in the caller's transaction and uses the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetImage(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), applicantid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetImage(transaction, return_value, applicantid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Full overload for pr_p_GetImage. It passes one applicant ID and returns whatever result sets
    ''' the procedure selects.
    ''' </summary>
    Public Shared Function pr_p_GetImage(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), applicantid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetImage")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing applicant ID is sent as SQL NULL instead of being rejected here.
        If applicantid.HasValue Then
            db.AddParameter(dbCommand, "@applicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, applicantid.Value)
        Else
            db.AddParameter(dbCommand, "@applicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet__1 As DataSet
            ' The transaction argument chooses the ExecuteDataSet overload.
            If transaction Is Nothing Then
                dataSet__1 = db.ExecuteDataSet(dbCommand)
            Else
                dataSet__1 = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' The return code and error text are read back only after the DataSet has been filled.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return dataSet__1
        Catch ex As Exception
            Throw ex
        Finally
            ' Transactional callers keep their connection open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_p_GetLAPCPeriodicCol on the default connection with no transaction, keyed by a loan
    ''' annex ID.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCPeriodicCol(ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetLAPCPeriodicCol(Nothing, return_value, p_loanannexid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Forwards the named connection with a Nothing transaction.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCPeriodicCol(ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetLAPCPeriodicCol(Nothing, return_value, p_loanannexid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Runs in the caller's transaction and uses the default connection name.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCPeriodicCol(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetLAPCPeriodicCol(transaction, return_value, p_loanannexid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Full overload for pr_p_GetLAPCPeriodicCol, following the same pattern with a single loan
    ''' annex input.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCPeriodicCol(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_p_GetLAPCPeriodicCol")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_loanannexid = 42 is sent as @p_loanAnnexId = 42, while Nothing becomes
        ' SQL NULL.
        If p_loanannexid.HasValue Then
            db.AddParameter(dbCommand, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanannexid.Value)
        Else
            db.AddParameter(dbCommand, "@p_loanAnnexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dataSet__1 As DataSet
            ' The command runs either standalone or on the transaction's connection.
            If transaction Is Nothing Then
                dataSet__1 = db.ExecuteDataSet(dbCommand)
            Else
                dataSet__1 = db.ExecuteDataSet(dbCommand, transaction)
            End If


            ' Output values overwrite the caller's arguments only when they are non-NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If


            Return dataSet__1
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for non-transactional calls.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_p_GetLAPCScheduleId on the default connection with no transaction by forwarding
    ''' Nothing for both the transaction and the connection name.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCScheduleId(ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetLAPCScheduleId(Nothing, return_value, p_loanannexid, [error], debug, Nothing)
        Return _result
    End Function

    ''' <summary>
    ''' Forwards the named connection and a Nothing transaction; a Nothing or empty name falls back
    ''' to the configured default.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCScheduleId(ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim _result As DataSet = pr_p_GetLAPCScheduleId(Nothing, return_value, p_loanannexid, [error], debug, connectionStringName)
        Return _result
    End Function

    ''' <summary>
    ''' Enlists the call in the caller's transaction and passes Nothing for the connection name, so
    ''' the default configured database is used.
    ''' </summary>
    Public Shared Function pr_p_GetLAPCScheduleId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loanannexid As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim _result As DataSet = pr_p_GetLAPCScheduleId(transaction, return_value, p_loanannexid, [error], debug, Nothing)
        Return _result
    End Function


End Class
