' Runs a set of stored procedures through Enterprise Library, returning each one's result sets as
' a DataSet and its scalar outputs through ByRef arguments. Most procedures also have shorter
' overloads that pass Nothing for the transaction, the connection string name or both, and hand
' off to the longest overload, which does all the work. That overload resolves a Database, builds
' the command and its parameters, and executes inside or outside the caller's transaction. It then
' copies non-null output values back into the ByRef arguments and closes the connection only when
' no transaction was supplied. No state is shared between calls, since each call builds its own
' Database and command.
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "Stored Procedures"


  ''' <summary>
  ''' Sends a digit string to pr_g_toWordsTenLakhs and returns its result sets. The words come back
  ''' through p_out_rupeesintenlakhs and any message through [error], each overwritten only when the
  ''' procedure leaves a non-null value. A supplied transaction makes the call run on that
  ''' transaction's connection and leaves the connection open afterwards.
  ''' </summary>
  Public Shared Function pr_g_toWordsTenLakhs(ByVal transaction As System.Data.Common.DbTransaction, _
            ByRef return_value As System.Nullable(Of Integer), _
            ByVal p_rupeesindigits As String, _
            ByRef p_out_rupeesintenlakhs As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet

    Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
    ' Nothing and an empty name are handled alike, so both resolve to the name held in
    ' ConfigManager.ConnectionStringName rather than to a named entry.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              connectionStringName)
    End If

    Const procName As String = "pr_g_toWordsTenLakhs"
    ' GetStoredProcCommand marks the command as a stored procedure call, so procName is sent as
    ' the procedure name and every parameter name below has to match one the procedure declares.
    Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand(procName)

    ' A ReturnValue parameter is never sent to the server, so the incoming return_value has no
    ' effect here; the parameter only receives the procedure's return status after execution.
    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, _
     "", DataRowVersion.Current, return_value)

    ' A Nothing digit string is still added, as NULL, so the procedure always receives the
    ' parameter instead of falling back to a default.
    If p_rupeesindigits IsNot Nothing Then
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, p_rupeesindigits)
    Else
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Size is set separately because the AddParameter overload used here takes no length; it
    ' bounds the digit string to 10 characters.
    cmd.Parameters("@p_rupeesInDigits").Size = 10

    ' InputOutput sends the caller's current value in as well as reading the result back, so
    ' whatever the caller passes in p_out_rupeesintenlakhs is visible to the procedure.
    db.AddParameter(cmd, "@p_out_rupeesInTenLakhs", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, p_out_rupeesintenlakhs)
    ' For a variable-length output this size is the room the provider gives the returned text, so
    ' the words are limited to 100 characters.
    cmd.Parameters("@p_out_rupeesInTenLakhs").Size = 100

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, [error])
    ' @error gets 4000 characters of room so that long messages from the procedure can come back,
    ' up to that length.
    cmd.Parameters("@error").Size = 4000

    ' HasValue chooses between the boxed Boolean and DBNull, so an unset debug flag reaches the
    ' procedure as NULL and the procedure's own handling of NULL applies.
    If debug.HasValue Then
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, debug)
    Else
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' The timeout is read from ConfigManager for each command rather than fixed here, and it is
      ' set before either execution path runs.
      cmd.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As System.Data.DataSet

      ' Without a transaction, Enterprise Library opens and closes its own connection. With one,
      ' the command runs on the transaction's connection and becomes part of the caller's
      ' uncommitted work.
      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(cmd)
      Else
        ds = db.ExecuteDataSet(cmd, transaction)
      End If

      ' Return and output parameters are filled only once the result sets have been read, so these
      ' reads must come after ExecuteDataSet. GetParameterValue returns Object, and the assignment
      ' converts it to Nullable(Of Integer) at run time.
      If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
      End If

      ' The DBNull check keeps the caller's value when the procedure sets the output to NULL,
      ' because converting DBNull to a String in VB throws an InvalidCastException.
      If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_rupeesInTenLakhs")) Then
        p_out_rupeesintenlakhs = db.GetParameterValue(cmd, "@p_out_rupeesInTenLakhs")
      End If

      ' Because @error is InputOutput, a caller who passed "old" to a procedure that never touches
      ' it gets "old" back. A NULL result also skips the assignment and leaves "old" in place.
      If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
        [error] = db.GetParameterValue(cmd, "@error")
      End If

      ' If execution throws, control leaves before the output reads above, so a failed call leaves
      ' every ByRef argument as the caller passed it.
      Return ds
    Catch ex As System.Exception
      Throw ex
    Finally
      ' The connection is closed only when no transaction was given. A connection that belongs to
      ' the caller's transaction has to stay open for further commands and for the commit or
      ' rollback.
      If transaction Is Nothing Then
        If cmd.Connection IsNot Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

  ''' <summary>
  ''' Simplest form: it uses no transaction and the default connection string by passing Nothing for
  ''' both to the full overload.
  ''' </summary>
  Public Shared Function pr_g_toWordsTenThousands(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesintenthousands As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    ' Both Nothing values take the default paths in the full overload, so the command runs on its
    ' own connection, which is then closed.
    Return pr_g_toWordsTenThousands(Nothing, return_value, p_rupeesindigits, p_out_rupeesintenthousands, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Same as the form above, but with a named connection. Nothing or an empty name still falls back
  ''' to the configured default.
  ''' </summary>
  Public Shared Function pr_g_toWordsTenThousands(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesintenthousands As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet
    Return pr_g_toWordsTenThousands(Nothing, return_value, p_rupeesindigits, p_out_rupeesintenthousands, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Runs on the caller's transaction. The Database is still created from the default name, but the
  ''' command executes on the transaction's connection, which is left open.
  ''' </summary>
  Public Shared Function pr_g_toWordsTenThousands(ByVal transaction As System.Data.Common.DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesintenthousands As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_g_toWordsTenThousands(transaction, return_value, p_rupeesindigits, p_out_rupeesintenthousands, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Follows the same steps as pr_g_toWordsTenLakhs but calls pr_g_toWordsTenThousands. The words
  ''' come back through p_out_rupeesintenthousands, again with at most 10 digit characters in and up
  ''' to 100 characters out.
  ''' </summary>
  Public Shared Function pr_g_toWordsTenThousands(ByVal transaction As System.Data.Common.DbTransaction, _
            ByRef return_value As System.Nullable(Of Integer), _
            ByVal p_rupeesindigits As String, _
            ByRef p_out_rupeesintenthousands As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet

    Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
    ' Nothing and an empty connectionStringName both select the configured default database.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              connectionStringName)
    End If

    Const procName As String = "pr_g_toWordsTenThousands"
    Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand(procName)

    ' Only receives the procedure's return status; the value passed in is not sent.
    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, _
     "", DataRowVersion.Current, return_value)

    ' A Nothing digit string is sent as NULL so that the parameter is still present on the
    ' command.
    If p_rupeesindigits IsNot Nothing Then
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, p_rupeesindigits)
    Else
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, DBNull.Value)
    End If
    cmd.Parameters("@p_rupeesInDigits").Size = 10

    db.AddParameter(cmd, "@p_out_rupeesInTenThousands", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, p_out_rupeesintenthousands)
    ' Gives the returned words up to 100 characters of room; a shorter size would limit what the
    ' procedure can hand back.
    cmd.Parameters("@p_out_rupeesInTenThousands").Size = 100

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, debug)
    Else
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, DBNull.Value)
    End If

    Try
      cmd.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As System.Data.DataSet

      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(cmd)
      Else
        ' Executing on the transaction's connection makes this call part of the caller's open unit
        ' of work.
        ds = db.ExecuteDataSet(cmd, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
      End If

      ' A NULL output leaves p_out_rupeesintenthousands holding whatever the caller passed, since
      ' only non-null values are assigned.
      If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_rupeesInTenThousands")) Then
        p_out_rupeesintenthousands = db.GetParameterValue(cmd, "@p_out_rupeesInTenThousands")
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
        [error] = db.GetParameterValue(cmd, "@error")
      End If

      Return ds
    Catch ex As System.Exception
      Throw ex
    Finally
      ' The connection is left alone under a transaction because the caller still owns it until
      ' commit or rollback.
      If transaction Is Nothing Then
        If cmd.Connection IsNot Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

  ''' <summary>
  ''' Uses no transaction and the default connection, passing Nothing for both to the full
  ''' pr_g_toWordsTens overload.
  ''' </summary>
  Public Shared Function pr_g_toWordsTens(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesintens As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_g_toWordsTens(Nothing, return_value, p_rupeesindigits, p_out_rupeesintens, [error], debug, Nothing)
  End Function

  Public Shared Function pr_g_toWordsTens(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesintens As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet
    Return pr_g_toWordsTens(Nothing, return_value, p_rupeesindigits, p_out_rupeesintens, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Uses the caller's transaction with the default connection string name.
  ''' </summary>
  Public Shared Function pr_g_toWordsTens(ByVal transaction As System.Data.Common.DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesintens As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_g_toWordsTens(transaction, return_value, p_rupeesindigits, p_out_rupeesintens, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Same flow as the other digit-to-words wrappers, calling pr_g_toWordsTens and returning its
  ''' text through p_out_rupeesintens. Parameter sizes and the null handling match those wrappers.
  ''' </summary>
  Public Shared Function pr_g_toWordsTens(ByVal transaction As System.Data.Common.DbTransaction, _
            ByRef return_value As System.Nullable(Of Integer), _
            ByVal p_rupeesindigits As String, _
            ByRef p_out_rupeesintens As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet

    Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              connectionStringName)
    End If

    Const procName As String = "pr_g_toWordsTens"
    Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand(procName)

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, _
     "", DataRowVersion.Current, return_value)

    If p_rupeesindigits IsNot Nothing Then
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, p_rupeesindigits)
    Else
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, DBNull.Value)
    End If
    cmd.Parameters("@p_rupeesInDigits").Size = 10

    ' The caller's p_out_rupeesintens is sent in as well, because the parameter is InputOutput
    ' rather than Output.
    db.AddParameter(cmd, "@p_out_rupeesInTens", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, p_out_rupeesintens)
    cmd.Parameters("@p_out_rupeesInTens").Size = 100

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, debug)
    Else
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, DBNull.Value)
    End If

    Try
      cmd.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As System.Data.DataSet

      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(cmd)
      Else
        ds = db.ExecuteDataSet(cmd, transaction)
      End If

      ' These reads depend on ExecuteDataSet having consumed the results first; reading before
      ' execution would yield the values that were sent, not those returned.
      If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_rupeesInTens")) Then
        p_out_rupeesintens = db.GetParameterValue(cmd, "@p_out_rupeesInTens")
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
        [error] = db.GetParameterValue(cmd, "@error")
      End If

      Return ds
    Catch ex As System.Exception
      Throw ex
    Finally
      ' Closing happens in Finally, so a connection opened for this call is released even when
      ' execution throws.
      If transaction Is Nothing Then
        If cmd.Connection IsNot Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

  ''' <summary>
  ''' Uses no transaction and the default connection, passing both as Nothing to the full
  ''' pr_g_toWordsThousands overload.
  ''' </summary>
  Public Shared Function pr_g_toWordsThousands(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesinthousands As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_g_toWordsThousands(Nothing, return_value, p_rupeesindigits, p_out_rupeesinthousands, [error], debug, Nothing)
  End Function

  Public Shared Function pr_g_toWordsThousands(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesinthousands As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet
    Return pr_g_toWordsThousands(Nothing, return_value, p_rupeesindigits, p_out_rupeesinthousands, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_g_toWordsThousands(ByVal transaction As System.Data.Common.DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_rupeesindigits As String, _
    ByRef p_out_rupeesinthousands As String, _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_g_toWordsThousands(transaction, return_value, p_rupeesindigits, p_out_rupeesinthousands, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Calls pr_g_toWordsThousands with the same parameter layout as the other digit-to-words
  ''' wrappers and returns its text through p_out_rupeesinthousands.
  ''' </summary>
  Public Shared Function pr_g_toWordsThousands(ByVal transaction As System.Data.Common.DbTransaction, _
            ByRef return_value As System.Nullable(Of Integer), _
            ByVal p_rupeesindigits As String, _
            ByRef p_out_rupeesinthousands As String, _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet

    Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              connectionStringName)
    End If

    Const procName As String = "pr_g_toWordsThousands"
    Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand(procName)

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, _
     "", DataRowVersion.Current, return_value)

    If p_rupeesindigits IsNot Nothing Then
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, p_rupeesindigits)
    Else
      db.AddParameter(cmd, "@p_rupeesInDigits", DbType.AnsiString, ParameterDirection.Input, _
                        "", DataRowVersion.Current, DBNull.Value)
    End If
    cmd.Parameters("@p_rupeesInDigits").Size = 10

    ' InputOutput means the caller's current text is sent to the procedure and replaced only by a
    ' non-null result.
    db.AddParameter(cmd, "@p_out_rupeesInThousands", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, p_out_rupeesinthousands)
    cmd.Parameters("@p_out_rupeesInThousands").Size = 100

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, debug)
    Else
      db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, DBNull.Value)
    End If

    Try
      cmd.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As System.Data.DataSet

      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(cmd)
      Else
        ds = db.ExecuteDataSet(cmd, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
      End If

      ' If the procedure leaves this output NULL, p_out_rupeesinthousands keeps its incoming
      ' value.
      If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_rupeesInThousands")) Then
        p_out_rupeesinthousands = db.GetParameterValue(cmd, "@p_out_rupeesInThousands")
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
        [error] = db.GetParameterValue(cmd, "@error")
      End If

      Return ds
    Catch ex As System.Exception
      Throw ex
    Finally
      If transaction Is Nothing Then
        If cmd.Connection IsNot Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

  ''' <summary>
  ''' Uses no transaction and the default connection; forwards to the full pr_getSmEnquiry overload.
  ''' </summary>
  Public Shared Function pr_getSmEnquiry(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_tag As String, _
    ByVal p_accno As System.Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_getSmEnquiry(Nothing, return_value, p_tag, p_accno, [error], debug, Nothing)
  End Function

  Public Shared Function pr_getSmEnquiry(ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_tag As String, _
    ByVal p_accno As System.Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet
    Return pr_getSmEnquiry(Nothing, return_value, p_tag, p_accno, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_getSmEnquiry(ByVal transaction As System.Data.Common.DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer), _
    ByVal p_tag As String, _
    ByVal p_accno As System.Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As System.Nullable(Of Boolean)
    ) As System.Data.DataSet
    Return pr_getSmEnquiry(transaction, return_value, p_tag, p_accno, [error], debug, Nothing)
  End Function

  Public Shared Function pr_getSmEnquiry(ByVal transaction As System.Data.Common.DbTransaction, _
            ByRef return_value As System.Nullable(Of Integer), _
            ByVal p_tag As String, _
            ByVal p_accno As System.Nullable(Of Integer), _
            ByRef [error] As String, _
            ByVal debug As System.Nullable(Of Boolean), _
            ByVal connectionStringName As String
    ) As System.Data.DataSet

    Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
    Else
      db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase( _
              connectionStringName)
    End If

    Const procName As String = "pr_getSmEnquiry"
    Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand(procName)

    db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, _
     "", DataRowVersion.Current, return_value)

    ' The tag is declared as fixed-length ANSI text rather than the variable-length type used
    ' elsewhere; Nothing is sent as NULL.
    If p_tag IsNot Nothing Then
      db.AddParameter(cmd, "@p_Tag", DbType.AnsiStringFixedLength, ParameterDirection.Input, _
                        "", DataRowVersion.Current, p_tag)
    Else
      db.AddParameter(cmd, "@p_Tag", DbType.AnsiStringFixedLength, ParameterDirection.Input, _
                        "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Size 4 fixes the tag's width at four characters for this fixed-length type.
    cmd.Parameters("@p_Tag").Size = 4

    ' A missing account number is sent as NULL, not as zero, so the procedure can tell "no
    ' account" apart from account 0.
    If p_accno.HasValue Then
      db.AddParameter(cmd, "@p_Accno", DbType.Int32, ParameterDirection.Input, "", _
        DataRowVersion.Current, p_accno)
    Else
      db.AddParameter(cmd, "@p_Accno", DbType.Int32, ParameterDirection.Input, "", _
        DataRowVersion.Current, DBNull.Value)
    End If

    db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, _
     "", DataRowVersion.Current, [error])
    cmd.Parameters("@error").Size = 4000

    If debug.HasValue Then
      ' This parameter is named @Debug with a capital D, unlike @debug in the other wrappers, so
      ' the name has to be kept as written when this code is edited.
      db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, debug)
    Else
      db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", _
      DataRowVersion.Current, DBNull.Value)
    End If

    Try
      cmd.CommandTimeout = ConfigManager.CommandTimeOut
      Dim ds As System.Data.DataSet

      If transaction Is Nothing Then
        ds = db.ExecuteDataSet(cmd)
      Else
        ds = db.ExecuteDataSet(cmd, transaction)
      End If

      If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
        return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
      End If

      ' As elsewhere, a NULL @error leaves [error] holding whatever the caller passed in.
      If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
        [error] = db.GetParameterValue(cmd, "@error")
      End If

      Return ds
    Catch ex As System.Exception
      Throw ex
    Finally
      ' The connection is closed only for calls made without a transaction, matching the other
      ' wrappers.
      If transaction Is Nothing Then
        If cmd.Connection IsNot Nothing Then
          If cmd.Connection.State = ConnectionState.Open Then
            cmd.Connection.Close()
          End If
        End If
      End If
    End Try

  End Function

  ''' <summary>
  ''' Simplest form for pr_h_GetEmployeeData. It passes Nothing for both the transaction and the
  ''' connection string name to the overload that takes both.
  ''' </summary>
  Public Shared Function pr_h_GetEmployeeData(ByRef return_value As System.Nullable(Of Integer), _
                          ByVal employeeid As System.Nullable(Of Integer), _
                          ByRef [error] As String, _
                          ByVal debug As System.Nullable(Of Boolean)
                          ) As System.Data.DataSet
    Return pr_h_GetEmployeeData(Nothing, return_value, employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_h_GetEmployeeData(ByRef return_value As System.Nullable(Of Integer), _
                          ByVal employeeid As System.Nullable(Of Integer), _
                          ByRef [error] As String, _
                          ByVal debug As System.Nullable(Of Boolean), _
                          ByVal connectionStringName As String
                          ) As System.Data.DataSet
    ' Runs without a transaction on the named connection, where Nothing or an empty name means the
    ' configured default.
    Return pr_h_GetEmployeeData(Nothing, return_value, employeeid, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_h_GetEmployeeData(ByVal transaction As System.Data.Common.DbTransaction, _
                          ByRef return_value As System.Nullable(Of Integer), _
                          ByVal employeeid As System.Nullable(Of Integer), _
                          ByRef [error] As String, _
                          ByVal debug As System.Nullable(Of Boolean)
                          ) As System.Data.DataSet
    ' Runs on the caller's transaction and passes Nothing for the connection string name, which
    ' falls back to the configured default name.
    Return pr_h_GetEmployeeData(transaction, return_value, employeeid, [error], debug, Nothing)
  End Function


#End Region

End Class
