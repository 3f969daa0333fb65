' Runs a fixed set of SQL Server stored procedures through the Enterprise Library data block and
' returns each one's result sets as a DataSet. Each procedure has one full method that builds and
' executes the command; the shorter overloads only fill in Nothing for the transaction and/or the
' connection name and forward to it. The full method resolves the Database from the given
' connection name or from ConfigManager, maps each Nullable or Nothing input to SQL NULL, and
' executes inside the caller's transaction when one is given. After execution it copies the return
' code and the InputOutput text parameters back into the caller's ByRef arguments. It closes the
' connection itself only when no transaction was supplied.
Imports System.Data.SqlClient

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


    Public Shared Function pr_p_GetSQAnnexes(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        ' Both Nothing and "" fall back to the configured default name, so the forwarding
        ' overloads can pass Nothing to mean "use the default connection".
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is a stored procedure call, so parameters are matched to the procedure by
        ' name rather than by position in a SQL string.
        Dim _dbcmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_p_GetSQAnnexes")

        ' With direction ReturnValue the server sets this parameter to the procedure's RETURN
        ' code; the caller's incoming return_value is not what the procedure reads.
        _db.AddParameter(_dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is sent as DBNull.Value, so the procedure receives SQL NULL
        ' rather than 0 for a missing id.
        If schemepurposeid.HasValue Then
            _db.AddParameter(_dbcmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            _db.AddParameter(_dbcmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput lets the caller's current text go in and the procedure's text come back out
        ' through the same parameter.
        _db.AddParameter(_dbcmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' The fixed Size sets the room for the returned text to 4000 characters, independent of
        ' the length of the string the caller passed in, even when that string is empty.
        _dbcmd.Parameters("@Return_Query").Size = 4000
        _db.AddParameter(_dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Only execution and the reading of outputs sit inside the Try; a failure in the parameter
        ' setup above never reaches the Finally block.
        Try
            ' The timeout comes from configuration, so every procedure in this class shares one
            ' command timeout setting.
            _dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _dataSet As DataSet
            ' Without a transaction the Database opens and manages its own connection; with one,
            ' the command runs on the transaction's connection and inside its scope.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_dbcmd)
            Else
                _dataSet = _db.ExecuteDataSet(_dbcmd, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has finished, once the procedure
            ' has set them. A SQL NULL output is skipped, so the ByRef argument keeps the value
            ' the caller passed in rather than being set to Nothing.
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, which is converted here to the Nullable(Of
                ' Integer) of the ByRef argument.
                return_value = _db.GetParameterValue(_dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@Return_Query")) Then
                ' The returned text is cast to String; the 4000-character size set above bounds
                ' how much of it comes back.
                return_query = CType(_db.GetParameterValue(_dbcmd, "@Return_Query"), [String])
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_dbcmd, "@error"), [String])
            End If

            ' The DataSet holds one table per result set the procedure produced; it may contain no
            ' tables if the procedure selects nothing.
            Return _dataSet
        Catch ex As Exception
            ' Any failure during execution or output reading reaches the caller, and the ByRef
            ' outputs not yet assigned keep their incoming values.
            Throw ex
        Finally
            ' The connection is closed here only when this method owned it; a caller's transaction
            ' connection is left open so the caller can commit or roll back.
            If transaction Is Nothing Then
                If _dbcmd.Connection IsNot Nothing Then
                    If _dbcmd.Connection.State = ConnectionState.Open Then
                        _dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Simplest call form: no transaction and the default configured connection, both passed on as
    ''' Nothing.
    ''' </summary>
    Public Shared Function pr_p_GetSQApplicantName(ByRef return_value As Nullable(Of Integer), ByVal taregetmarketid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Nothing for connectionStringName reaches the IsNullOrEmpty check in the full method and
        ' selects ConfigManager.ConnectionStringName.
        Return pr_p_GetSQApplicantName(Nothing, return_value, taregetmarketid, orgelementid, return_query, [error], debug, Nothing)


    End Function

    ''' <summary>
    ''' Same as the simplest form but against a named connection string; the call is still not
    ''' enlisted in any transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQApplicantName(ByRef return_value As Nullable(Of Integer), ByVal taregetmarketid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetSQApplicantName(Nothing, return_value, taregetmarketid, orgelementid, return_query, [error], debug, connectionStringName)


    End Function

    ''' <summary>
    ''' Runs inside the given transaction using the default connection name; the transaction's
    ''' connection stays open after the call.
    ''' </summary>
    Public Shared Function pr_p_GetSQApplicantName(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal taregetmarketid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQApplicantName(transaction, return_value, taregetmarketid, orgelementid, return_query, [error], debug, Nothing)


    End Function

    Public Shared Function pr_p_GetSQApplicantName(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal taregetmarketid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        ' Connection choice: a null or empty name means the configured default, any other name is
        ' passed straight to DatabaseFactory.
        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _dbcmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_p_GetSQApplicantName")

        ' The procedure's RETURN code comes back through this parameter after execution and is
        ' read further down.
        _db.AddParameter(_dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, taregetmarketid = 5 with orgelementid = Nothing sends @taregetmarketId = 5
        ' and @orgElementId = NULL.
        If taregetmarketid.HasValue Then
            _db.AddParameter(_dbcmd, "@taregetmarketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, taregetmarketid)
        Else
            _db.AddParameter(_dbcmd, "@taregetmarketId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If orgelementid.HasValue Then
            _db.AddParameter(_dbcmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            _db.AddParameter(_dbcmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Both text parameters are InputOutput with a fixed 4000 size, so the procedure can both
        ' read and replace them.
        _db.AddParameter(_dbcmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        _dbcmd.Parameters("@Return_Query").Size = 4000
        _db.AddParameter(_dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Execution, output retrieval and connection cleanup follow the same order in every full
        ' method of this class.
        Try
            _dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _dataSet As DataSet
            ' The transaction decides whose connection is used and whether the Finally block
            ' closes it.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_dbcmd)
            Else
                _dataSet = _db.ExecuteDataSet(_dbcmd, transaction)
            End If

            ' Each output is checked for DBNull before assignment, so a NULL from the procedure
            ' leaves that ByRef argument unchanged.
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@Return_Query")) Then
                return_query = CType(_db.GetParameterValue(_dbcmd, "@Return_Query"), [String])
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_dbcmd, "@error"), [String])
            End If

            Return _dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup only for the self-managed connection; with a transaction the caller keeps
            ' ownership of the open connection.
            If transaction Is Nothing Then
                If _dbcmd.Connection IsNot Nothing Then
                    If _dbcmd.Connection.State = ConnectionState.Open Then
                        _dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    Public Shared Function pr_p_GetSQAppraisal(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQAppraisal(Nothing, return_value, [error], debug, Nothing)


    End Function

    ''' <summary>
    ''' Named connection, no transaction; forwards with Nothing in the transaction position.
    ''' </summary>
    Public Shared Function pr_p_GetSQAppraisal(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetSQAppraisal(Nothing, return_value, [error], debug, connectionStringName)


    End Function

    ''' <summary>
    ''' Caller's transaction with the default configured connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQAppraisal(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQAppraisal(transaction, return_value, [error], debug, Nothing)


    End Function

    Public Shared Function pr_p_GetSQAppraisal(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _dbcmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_p_GetSQAppraisal")

        ' Only three parameters are built here: the return code, @error and @Debug.
        _db.AddParameter(_dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        _db.AddParameter(_dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbcmd.Parameters("@error").Size = 4000
        ' A Debug argument with no value is sent as SQL NULL rather than False, leaving the choice
        ' of default to the procedure.
        If debug.HasValue Then
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            _dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _dataSet As DataSet
            If transaction Is Nothing Then
                ' The parameterless procedure still gets the configured timeout set above.
                _dataSet = _db.ExecuteDataSet(_dbcmd)
            Else
                _dataSet = _db.ExecuteDataSet(_dbcmd, transaction)
            End If

            ' A NULL return code leaves return_value as the caller passed it in.
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_dbcmd, "@RETURN_VALUE")
            End If
            ' The error text is copied back only when the procedure set it to a non-NULL value.
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_dbcmd, "@error"), [String])
            End If

            Return _dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other full methods: close only when no transaction was
            ' given.
            If transaction Is Nothing Then
                If _dbcmd.Connection IsNot Nothing Then
                    If _dbcmd.Connection.State = ConnectionState.Open Then
                        _dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    Public Shared Function pr_p_GetSQBranches(ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQBranches(Nothing, return_value, orgelementid, return_query, [error], debug, Nothing)


    End Function

    ''' <summary>
    ''' Named connection without a transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQBranches(ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetSQBranches(Nothing, return_value, orgelementid, return_query, [error], debug, connectionStringName)


    End Function

    ''' <summary>
    ''' Caller's transaction with the default configured connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQBranches(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQBranches(transaction, return_value, orgelementid, return_query, [error], debug, Nothing)


    End Function

    Public Shared Function pr_p_GetSQBranches(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _dbcmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_p_GetSQBranches")

        _db.AddParameter(_dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An orgelementid with no value becomes SQL NULL, so how a missing id is treated is
        ' decided inside the procedure.
        If orgelementid.HasValue Then
            _db.AddParameter(_dbcmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementid)
        Else
            _db.AddParameter(_dbcmd, "@orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        _db.AddParameter(_dbcmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        _dbcmd.Parameters("@Return_Query").Size = 4000
        _db.AddParameter(_dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            _dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _dataSet As DataSet
            ' A fresh Database is created on every call, so no connection or command object is
            ' shared between calls.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_dbcmd)
            Else
                _dataSet = _db.ExecuteDataSet(_dbcmd, transaction)
            End If

            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_dbcmd, "@RETURN_VALUE")
            End If
            ' The query text is copied back only when the procedure returned a non-NULL value.
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@Return_Query")) Then
                return_query = CType(_db.GetParameterValue(_dbcmd, "@Return_Query"), [String])
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_dbcmd, "@error"), [String])
            End If

            Return _dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction the connection is not touched here, even if it is open.
            If transaction Is Nothing Then
                If _dbcmd.Connection IsNot Nothing Then
                    If _dbcmd.Connection.State = ConnectionState.Open Then
                        _dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Simplest form of pr_p_GetSQCoefficientHead: no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientHead(ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQCoefficientHead(Nothing, return_value, schemepurposeid, annexid, return_query, [error], debug, Nothing)


    End Function

    ''' <summary>
    ''' Named connection without a transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientHead(ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetSQCoefficientHead(Nothing, return_value, schemepurposeid, annexid, return_query, [error], debug, connectionStringName)


    End Function

    ''' <summary>
    ''' Caller's transaction with the default configured connection.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientHead(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQCoefficientHead(transaction, return_value, schemepurposeid, annexid, return_query, [error], debug, Nothing)


    End Function

    Public Shared Function pr_p_GetSQCoefficientHead(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal schemepurposeid As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim _dbcmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_p_GetSQCoefficientHead")

        _db.AddParameter(_dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each id is mapped on its own, so any mix of given and missing ids is possible, e.g.
        ' schemepurposeid = 3 and annexid = Nothing sends 3 and NULL.
        If schemepurposeid.HasValue Then
            _db.AddParameter(_dbcmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
        Else
            _db.AddParameter(_dbcmd, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If annexid.HasValue Then
            _db.AddParameter(_dbcmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            _db.AddParameter(_dbcmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Setting Size right after AddParameter keeps the value the procedure writes back from
        ' being limited by the length of the incoming string.
        _db.AddParameter(_dbcmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        _dbcmd.Parameters("@Return_Query").Size = 4000
        _db.AddParameter(_dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbcmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            _dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _dataSet As DataSet
            If transaction Is Nothing Then
                ' Without a transaction the Database opens a connection for this call; the Finally
                ' block closes it if it is still open.
                _dataSet = _db.ExecuteDataSet(_dbcmd)
            Else
                _dataSet = _db.ExecuteDataSet(_dbcmd, transaction)
            End If

            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@Return_Query")) Then
                ' The cast assumes the procedure returns text in this parameter, matching the
                ' AnsiString type it was declared with.
                return_query = CType(_db.GetParameterValue(_dbcmd, "@Return_Query"), [String])
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_dbcmd, "@error"), [String])
            End If

            Return _dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Connection cleanup runs on success and on failure, but only for a call made without
            ' a transaction.
            If transaction Is Nothing Then
                If _dbcmd.Connection IsNot Nothing Then
                    If _dbcmd.Connection.State = ConnectionState.Open Then
                        _dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Runs pr_p_GetSQCoefficientItem. Each Nullable input becomes SQL NULL when it has no value, and a
    ''' Nothing mode is sent as NULL.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientItem(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal mode As String, ByVal notinid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' A Database is resolved per call; nothing is cached between calls.
        Dim _db As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If String.IsNullOrEmpty(connectionStringName) Then
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name is fixed here; the parameters below are bound by name, so their names
        ' must match those the procedure declares.
        Dim _dbcmd As System.Data.Common.DbCommand = _db.GetStoredProcCommand("pr_p_GetSQCoefficientItem")

        _db.AddParameter(_dbcmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If annexid.HasValue Then
            _db.AddParameter(_dbcmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, annexid)
        Else
            _db.AddParameter(_dbcmd, "@annexId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If coefficientheadid.HasValue Then
            _db.AddParameter(_dbcmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, coefficientheadid)
        Else
            _db.AddParameter(_dbcmd, "@CoefficientHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Only Nothing becomes NULL for mode; an empty string is sent as an empty string, not as
        ' NULL.
        If mode IsNot Nothing Then
            _db.AddParameter(_dbcmd, "@mode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, mode)
        Else
            _db.AddParameter(_dbcmd, "@mode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' notinid follows the same rule as the other ids: no value means SQL NULL.
        If notinid.HasValue Then
            _db.AddParameter(_dbcmd, "@notinid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, notinid)
        Else
            _db.AddParameter(_dbcmd, "@notinid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        _db.AddParameter(_dbcmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        _dbcmd.Parameters("@Return_Query").Size = 4000
        _db.AddParameter(_dbcmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _dbcmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' This procedure's debug flag is added as @debug; with no value it is sent as SQL
            ' NULL.
            _db.AddParameter(_dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_dbcmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            _dbcmd.CommandTimeout = ConfigManager.CommandTimeOut

            Dim _dataSet As DataSet
            ' Without a transaction the command runs on a connection this method manages; with
            ' one, on the transaction's connection.
            If transaction Is Nothing Then
                _dataSet = _db.ExecuteDataSet(_dbcmd)
            Else
                _dataSet = _db.ExecuteDataSet(_dbcmd, transaction)
            End If

            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@RETURN_VALUE")) Then
                return_value = _db.GetParameterValue(_dbcmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@Return_Query")) Then
                return_query = CType(_db.GetParameterValue(_dbcmd, "@Return_Query"), [String])
            End If
            ' A NULL @error leaves the caller's [error] argument as it was passed in.
            If Not IsDBNull(_db.GetParameterValue(_dbcmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_dbcmd, "@error"), [String])
            End If

            Return _dataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only the self-managed connection is closed, and only when it is still open.
            If transaction Is Nothing Then
                If _dbcmd.Connection IsNot Nothing Then
                    If _dbcmd.Connection.State = ConnectionState.Open Then
                        _dbcmd.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Simplest form of pr_p_GetSQCoefficientItem: no transaction and the default connection, with
    ''' every other argument passed through unchanged.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientItem(ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal mode As String, ByVal notinid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQCoefficientItem(Nothing, return_value, annexid, coefficientheadid, mode, notinid, return_query, [error], debug, Nothing)


    End Function

    ''' <summary>
    ''' Named connection without a transaction.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientItem(ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal mode As String, ByVal notinid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetSQCoefficientItem(Nothing, return_value, annexid, coefficientheadid, mode, notinid, return_query, [error], debug, connectionStringName)


    End Function

    ''' <summary>
    ''' Caller's transaction with the default configured connection; the full method leaves the
    ''' transaction's connection open.
    ''' </summary>
    Public Shared Function pr_p_GetSQCoefficientItem(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal annexid As Nullable(Of Integer), ByVal coefficientheadid As Nullable(Of Integer), ByVal mode As String, ByVal notinid As Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return pr_p_GetSQCoefficientItem(transaction, return_value, annexid, coefficientheadid, mode, notinid, return_query, [error], debug, Nothing)

    End Function

End Class
