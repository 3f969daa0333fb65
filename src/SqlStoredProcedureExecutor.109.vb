' Wraps list-style stored procedures in shared functions, and each one returns the procedure's
' result sets as a DataSet. Each procedure has a family of overloads. The short overloads pass
' Nothing for the transaction, the connection-string name or both, and forward to the full
' overload. The full overload picks a Database from the given or configured connection-string
' name, builds the stored-procedure command with its parameters, and runs it either standalone or
' in the caller's transaction. It then copies the return code and the @error output back into the
' caller's ByRef arguments, and the only state the calls share is the ConfigManager settings.
Imports System.Data.Common
Imports System.Data.SqlClient

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports Pelravia.Practices.EnterpriseLibrary.Data



Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Overload for callers without a transaction. It forwards to the full overload, so the
    ''' procedure runs against the named connection string, or against the configured default when
    ''' the name is Nothing or empty.
    ''' </summary>
    Public Shared Function pr_l_getItemIssuelist( _
ByRef return_value As Integer?, _
ByVal p_categoryid As Integer?, _
ByRef [error] As String, _
ByVal debug As Boolean? _
, ByVal connectionStringName As String _
) As DataSet
        Return pr_l_getItemIssuelist(Nothing, return_value, p_categoryid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Overload for running inside the caller's transaction. The connection-string name is passed
    ''' as Nothing, so the Database object is built from ConfigManager.ConnectionStringName even
    ''' though the command executes on the transaction's connection.
    ''' </summary>
    Public Shared Function pr_l_getItemIssuelist( _
 ByVal transaction As DbTransaction, _
 ByRef return_value As Integer?, _
 ByVal p_categoryid As Integer?, _
 ByRef [error] As String, _
 ByVal debug As Boolean? _
    ) As DataSet

        Return pr_l_getItemIssuelist(transaction, return_value, p_categoryid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full overload that the other pr_l_getItemIssuelist overloads end in. return_value and
    ''' [error] are ByRef and are only overwritten when the procedure hands back a non-null value,
    ''' so otherwise the caller keeps what it passed in.
    ''' </summary>
    Public Shared Function pr_l_getItemIssuelist( _
  ByVal transaction As DbTransaction, _
  ByRef return_value As Integer?, _
  ByVal p_categoryid As Integer?, _
  ByRef [error] As String, _
  ByVal debug As Boolean? _
 , ByVal connectionStringName As String _
) As DataSet

        'create a new instance of the database object
        Dim db As Database
        ' Nothing and an empty string are treated alike; both fall back to the configured default
        ' connection-string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'create a new instance of the command with the given query
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemIssuelist")

        ' A ReturnValue-direction parameter is not sent to the server, so the incoming
        ' return_value only seeds it. After execution it holds the procedure's RETURN status.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' IIf evaluates both branches and returns Object. A null p_categoryid becomes DBNull so
        ' the procedure receives SQL NULL, and a value is boxed as its Integer; for example,
        ' p_categoryid = 7 sends 7 and Nothing sends NULL.
        db.AddParameter(cmd, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, IIf(p_categoryid.HasValue, p_categoryid, DBNull.Value))

        ' @error is InputOutput, so the caller's current text goes in and whatever message the
        ' procedure writes comes back out through the same parameter.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A string output parameter needs an explicit Size before execution. A message longer than
        ' 4000 characters comes back cut to that length.
        cmd.Parameters("@error").Size = 4000

        ' Same null-to-DBNull pattern as the category filter: a null debug flag reaches the
        ' procedure as NULL rather than False.
        db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
        ' Declared outside the Try so both execution branches can assign it.
        Dim resultSet As DataSet
        Try
            ' The configured timeout is set before the branch, so it applies to both the
            ' standalone and the transactional run.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            'check if we are using a transaction. if yes then run the command in the transaction
            If transaction Is Nothing Then
                ' Standalone run: the command is not enlisted in any transaction.
                resultSet = db.ExecuteDataSet(cmd)
            Else
                ' With a transaction, the command runs on the transaction's connection, and that
                ' connection must stay usable afterwards so the caller can commit or roll back.
                resultSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has consumed every
            ' result set, because they are not available before then. A NULL return leaves
            ' return_value as the caller passed it.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                ' GetParameterValue returns Object, and the assignment relies on implicit
                ' conversion into Integer?; a procedure ending in RETURN 0 leaves return_value =
                ' 0.
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves the caller's string unchanged, so a message passed in survives
            ' when the procedure sets none.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            ' Returning from inside the Try still runs the Finally block first, so the connection
            ' check happens after the outputs are copied.
            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed. A caller's transaction
            ' still needs its connection open. The Nothing check covers a command whose connection
            ' was never assigned, and the state check avoids closing one that is already closed.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                'do we need to close the connection
                cmd.Connection.Close()
            End If
        End Try

    End Function



    ''' <summary>
    ''' pr_l_getItemLanguageList takes no filter. This and the next two overloads default the
    ''' transaction, the connection-string name or both to Nothing and forward to the five-argument
    ''' version.
    ''' </summary>
    Public Shared Function pr_l_getItemLanguageList(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemLanguageList(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLanguageList(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemLanguageList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction-only overload: the name is left Nothing, so the configured default name builds
    ''' the Database.
    ''' </summary>
    Public Shared Function pr_l_getItemLanguageList(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemLanguageList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLanguageList(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        'create a new instance of the database object
        Dim db As Database
        ' An empty or missing name selects ConfigManager.ConnectionStringName; any other name is
        ' handed to the factory as given.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'create a new instance of the command with the given query
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemLanguageList")

        ' Seeded from return_value but never sent; after the run it carries the procedure's RETURN
        ' status.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The Size must be set before execution; messages over 4000 characters come back
        ' truncated.
        cmd.Parameters("@error").Size = 4000

        ' An explicit If is used instead of IIf, so debug.Value is read only when a value exists,
        ' and a null flag goes out as SQL NULL.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim resultSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            'check if we are using a transaction. if yes then run the command in the transaction
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(cmd)
            Else
                resultSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Read only after the DataSet is filled; a NULL return leaves the caller's
            ' return_value as it was.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' A NULL @error keeps whatever string the caller passed in.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when no transaction was supplied and the connection is
            ' open; a transaction's connection is left for the caller.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                'do we need to close the connection
                cmd.Connection.Close()
            End If
        End Try

    End Function

'   Procedure: pr_l_getItemLocation1List
'   Gets the Item Location1 List
    Public Shared Function pr_l_getItemLocation1List(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs standalone against the configured default connection, because both the transaction
        ' and the connection-string name are passed as Nothing.
        Return pr_l_getItemLocation1List(Nothing, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLocation1List(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemLocation1List(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction with the default connection-string name.
    ''' </summary>
    Public Shared Function pr_l_getItemLocation1List(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemLocation1List(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLocation1List(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        'create a new instance of the database object
        Dim db As Database
        ' Nothing and an empty string both mean the configured default connection-string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'create a new instance of the command with the given query
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemLocation1List")

        ' The value passed in is not sent; after execution this parameter holds the procedure's
        ' RETURN status.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without this Size the string output could not be returned; longer messages are cut at
        ' 4000 characters.
        cmd.Parameters("@error").Size = 4000

        ' A null debug is sent as DBNull, so the procedure sees NULL rather than False.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim resultSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            'check if we are using a transaction. if yes then run the command in the transaction
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(cmd)
            Else
                resultSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are only complete once ExecuteDataSet has read all results, so they
            ' are fetched here and not earlier.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when there is no caller transaction and it is still
            ' open.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                'do we need to close the connection
                cmd.Connection.Close()
            End If
        End Try

    End Function

'   Procedure: pr_l_getItemLocation2List
'   Gets the Item Location2 List
    Public Shared Function pr_l_getItemLocation2List(ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' p_location1 is forwarded unchanged; the full overload turns Nothing into SQL NULL.
        Return pr_l_getItemLocation2List(Nothing, return_value, p_location1, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLocation2List(ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' No transaction; the connection-string name is used as given, and an empty one falls back
        ' to the configured default.
        Return pr_l_getItemLocation2List(Nothing, return_value, p_location1, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_l_getItemLocation2List(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Transaction with the default connection-string name.
        Return pr_l_getItemLocation2List(transaction, return_value, p_location1, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLocation2List(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        'create a new instance of the database object
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'create a new instance of the command with the given query
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemLocation2List")

        ' The RETURN status replaces the seed value only if the procedure returns a non-null
        ' value.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing string becomes DBNull so the procedure receives NULL; any other string is sent
        ' as given.
        If Not p_location1 Is Nothing Then
            db.AddParameter(cmd, "@p_Location1", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_location1)
        Else
            db.AddParameter(cmd, "@p_Location1", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The Size is applied after either branch has added the parameter. With an explicit size
        ' of 50, longer input is truncated on the way to the server; a 60-character value sends
        ' only its first 50 characters.
        cmd.Parameters("@p_Location1").Size = 50

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The 4000-character Size bounds the message the procedure can hand back.
        cmd.Parameters("@error").Size = 4000

        ' The debug flag goes out as its Boolean value or as NULL.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim resultSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            'check if we are using a transaction. if yes then run the command in the transaction
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(cmd)
            Else
                resultSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Read after ExecuteDataSet so the RETURN status is available; NULL keeps the caller's
            ' value.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves the caller's message untouched.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed, so a transaction's
            ' connection stays open for the caller.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                'do we need to close the connection
                cmd.Connection.Close()
            End If
        End Try

    End Function

'   Procedure: pr_l_getItemLocation3List
'   Gets the Item Location3 List
    Public Shared Function pr_l_getItemLocation3List(ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByVal p_location2 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Two location filters; both are forwarded as given, and Nothing for either becomes SQL
        ' NULL in the full overload.
        Return pr_l_getItemLocation3List(Nothing, return_value, p_location1, p_location2, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLocation3List(ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByVal p_location2 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Standalone run with the given connection-string name, or the configured default when it
        ' is empty.
        Return pr_l_getItemLocation3List(Nothing, return_value, p_location1, p_location2, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_l_getItemLocation3List(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByVal p_location2 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs in the caller's transaction, with the Database built from the configured default
        ' name.
        Return pr_l_getItemLocation3List(transaction, return_value, p_location1, p_location2, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemLocation3List(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByVal p_location1 As String, _
ByVal p_location2 As String, _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        'create a new instance of the database object
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        'create a new instance of the command with the given query
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemLocation3List")

        ' This seed value is not sent; the parameter receives the procedure's RETURN status.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing p_location1 is sent as NULL, and any other value is sent as given.
        If Not p_location1 Is Nothing Then
            db.AddParameter(cmd, "@p_Location1", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_location1)
        Else
            db.AddParameter(cmd, "@p_Location1", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A size of 50 means longer inputs are truncated to 50 characters before they reach the
        ' procedure.
        cmd.Parameters("@p_Location1").Size = 50

        ' Checked independently of p_location1, so one filter can be NULL while the other carries
        ' a value.
        If Not p_location2 Is Nothing Then
            db.AddParameter(cmd, "@p_Location2", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_location2)
        Else
            db.AddParameter(cmd, "@p_Location2", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same 50-character limit as @p_Location1.
        cmd.Parameters("@p_Location2").Size = 50

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' String output parameters need a Size; 4000 caps the returned message.
        cmd.Parameters("@error").Size = 4000

        ' The flag reaches the procedure as NULL when debug has no value.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim resultSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            'check if we are using a transaction. if yes then run the command in the transaction
            If transaction Is Nothing Then
                resultSet = db.ExecuteDataSet(cmd)
            Else
                resultSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Fetched only after the DataSet is filled; a NULL status keeps the caller's
            ' return_value.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' The caller's [error] is replaced only by a non-null message.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return resultSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is left open whenever a transaction was passed, because the caller
            ' still needs it.
            If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                'do we need to close the connection
                cmd.Connection.Close()
            End If
        End Try

    End Function
'
' Get the list of all publisher
'
Public Shared Function pr_l_getItemPublisherList(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    ' Runs standalone against the configured default connection string.
    Return pr_l_getItemPublisherList(Nothing, return_value, [error], debug, Nothing)
End Function

Public Shared Function pr_l_getItemPublisherList(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
    ' Runs standalone with the given connection-string name; an empty name means the default.
    Return pr_l_getItemPublisherList(Nothing, return_value, [error], debug, connectionStringName)
End Function

Public Shared Function pr_l_getItemPublisherList(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    ' Runs in the caller's transaction with the default connection-string name.
    Return pr_l_getItemPublisherList(transaction, return_value, [error], debug, Nothing)
End Function

''' <summary>
''' Full overload with the same flow as pr_l_getItemLanguageList apart from the procedure name.
''' </summary>
Public Shared Function pr_l_getItemPublisherList(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

    'create a new instance of the database object
    Dim db As Database
    ' The configured default is used when connectionStringName is Nothing or empty.
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    'create a new instance of the command with the given query
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemPublisherList")

    ' The incoming value is not sent; after the run this parameter holds the RETURN status.
    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The message returned through @error is limited to 4000 characters.
    cmd.Parameters("@error").Size = 4000

    ' A null debug becomes SQL NULL rather than False.
    If debug.HasValue Then
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug.Value)
    Else
        db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    Dim resultSet As DataSet
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        'check if we are using a transaction. if yes then run the command in the transaction
        If transaction Is Nothing Then
            resultSet = db.ExecuteDataSet(cmd)
        Else
            resultSet = db.ExecuteDataSet(cmd, transaction)
        End If
        ' Read after all result sets are consumed; NULL leaves return_value unchanged.
        If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
            return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
        End If
        If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
            [error] = db.GetParameterValue(cmd, "@error")
        End If
        Return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' The connection is closed only when no transaction was given and it is still open.
        If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
            'do we need to close the connection
            cmd.Connection.Close()
        End If
    End Try

End Function



Public Shared Function pr_l_getItemRegister(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    ' pr_l_getItemRegister has no filter arguments. This overload and the next two default the
    ' transaction, the connection-string name or both to Nothing.
    Return pr_l_getItemRegister(Nothing, return_value, [error], debug, Nothing)
End Function
Public Shared Function pr_l_getItemRegister(ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
    ' Standalone run; an empty name falls back to the configured default.
    Return pr_l_getItemRegister(Nothing, return_value, [error], debug, connectionStringName)
End Function
Public Shared Function pr_l_getItemRegister(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
    ' Runs in the caller's transaction with the default connection-string name.
    Return pr_l_getItemRegister(transaction, return_value, [error], debug, Nothing)
End Function
Public Shared Function pr_l_getItemRegister(ByVal transaction As Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), _
ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

    'create a new instance of the database object
    Dim db As Database
    ' Nothing and an empty name both select ConfigManager.ConnectionStringName.
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    'create a new instance of the command with the given query
    Dim cmd As DbCommand = db.GetStoredProcCommand("pr_l_getItemRegister")

    ' The caller's value only seeds the parameter; it is replaced by the procedure's RETURN status
    ' when that is non-null.
    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Without this Size the string output could not be returned; longer messages are truncated at
    ' 4000 characters.
    cmd.Parameters("@error").Size = 4000

    ' IIf evaluates both branches and yields Object. When debug has a value it is boxed as its
    ' Boolean, so True goes out as True; otherwise DBNull sends NULL.
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, IIf(debug.HasValue, debug, DBNull.Value))
    Dim resultSet As DataSet
    Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        'check if we are using a transaction. if yes then run the command in the transaction
        If transaction Is Nothing Then
            resultSet = db.ExecuteDataSet(cmd)
        Else
            resultSet = db.ExecuteDataSet(cmd, transaction)
        End If
        ' Read only after ExecuteDataSet has consumed all results; a NULL status keeps the
        ' caller's value.
        If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
            return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
        End If
        ' The caller's [error] is overwritten only when the procedure returns a non-null message.
        If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
            [error] = db.GetParameterValue(cmd, "@error")
        End If
        Return resultSet
    Catch ex As Exception
        Throw ex
    Finally
        ' The connection is closed only when no transaction was passed, so a caller's transaction
        ' keeps its connection.
        If transaction Is Nothing AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
            'do we need to close the connection
            cmd.Connection.Close()
        End If
    End Try

End Function

Public Shared Function pr_l_getItemRegisterDetails( _
ByRef return_value As Integer?, _
ByVal p_categoryid As Integer?, _
ByRef [error] As String, _
ByVal debug As Boolean? _
) As DataSet
    ' Forwards with Nothing for both the transaction and the connection-string name and passes the
    ' category filter and flag through unchanged. return_value and [error] are ByRef, so whatever
    ' the callee writes to them reaches the caller.
    Return pr_l_getItemRegisterDetails(Nothing, return_value, p_categoryid, [error], debug, Nothing)

End Function


End Class
