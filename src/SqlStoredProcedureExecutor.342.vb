' Wraps several stored procedures in static functions. Each function builds an Enterprise Library
' DbCommand, runs it and returns the DataSet it produces. Most procedures have a family of
' overloads: the shorter ones pass Nothing for the transaction, the connection string name or
' both, and forward to a full overload that does the work. The full overload picks the Database
' from the given connection string name or from ConfigManager.ConnectionStringName, turns every
' Nothing input into DBNull, adds the return-value and @error parameters, and runs the command
' inside the caller's transaction when one is given. Afterwards it copies @RETURN_VALUE and @error
' back into the ByRef arguments; a connection opened without a transaction is closed in Finally,
' while a transaction's connection is left to its owner.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

''' <summary>
''' Full form for the V1 calculation procedure: it accepts both the optional transaction and the
''' optional connection string name, and it is the only V1 member here that talks to the database.
''' </summary>
Public Shared Function pr_x_savingInterestCalculationV1( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_startdate As System.Nullable(Of DateTime) _
 , ByVal p_enddate As System.Nullable(Of DateTime) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_accountid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet

    ' The Database is resolved on each call; nothing in this method keeps it between invocations.
    Dim db As Database

    ' A Nothing or empty name falls back to the configured default. This is how every forwarding
    ' overload that passes Nothing ends up on the default database.
    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' GetStoredProcCommand marks the command as a stored procedure, so the parameters added below
    ' are matched by name to the procedure's declared parameters.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_x_savingInterestCalculationV1")
    ' For a ReturnValue parameter the value supplied here is not sent to the server. The ByRef
    ' return_value is only overwritten after execution, and only when the procedure produced a
    ' non-null status.
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Each optional input follows the same rule: a Nullable with a value is sent as is, while
    ' Nothing becomes DBNull.Value so the procedure receives SQL NULL. For example, p_startdate =
    ' Nothing sends @p_startDate as NULL, and the procedure decides what an open start date means.
    If Not p_orgelementid Is Nothing Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_startdate Is Nothing Then
        db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
    Else
        db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_enddate Is Nothing Then
        db.AddParameter(command, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
    Else
        db.AddParameter(command, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_accountheadid Is Nothing Then
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_accountid Is Nothing Then
        db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
        db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_enteredby Is Nothing Then
        db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
        db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' @error is InputOutput, so whatever text the caller passes in [error] reaches the procedure
    ' and may be replaced by the message the procedure sets.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' A variable-length output string needs an explicit Size. Here the message coming back is
    ' capped at 400 characters, so a 500-character message set by the procedure returns as its
    ' first 400.
    command.Parameters("@error").Size = 400
    If Not debug Is Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
        ' The timeout comes from a shared configuration value rather than from an argument, so
        ' callers cannot lengthen it for a single slow run.
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultDataSet As DataSet
        ' Without a transaction, the Database opens its own connection for this call. With one,
        ' the command runs on the transaction's connection, so its work commits or rolls back
        ' together with the caller's other statements.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(command)
        Else
            resultDataSet = db.ExecuteDataSet(command, transaction)
        End If
        ' Return and output values are read only after ExecuteDataSet has finished and its reader
        ' is closed, which is when ADO.NET fills them in. A NULL status leaves return_value
        ' holding whatever the caller passed in.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
        End If
        ' Same rule for @error: if the procedure leaves it NULL, [error] keeps its incoming text
        ' instead of being cleared. A non-null [error] after the call is therefore not proof that
        ' the procedure set it.
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If

        Return resultDataSet

    Catch ex As Exception
        Throw ex

    Finally
        ' Only the no-transaction path closes the connection. A transaction's connection belongs
        ' to whoever began the transaction and must stay open until that transaction commits or
        ' rolls back.
        If transaction Is Nothing Then
            If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try
End Function


''' <summary>
''' Simplest V2 entry point: no transaction and the default connection string name, forwarding to
''' the full overload at the end of the group.
''' </summary>
Public Shared Function pr_x_savingInterestCalculationV2( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_startdate As System.Nullable(Of DateTime) _
 , ByVal p_enddate As System.Nullable(Of DateTime) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_accountid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Nothing for both the transaction and the connection name selects the self-managed connection
    ' and the configured default database.
    Return pr_x_savingInterestCalculationV2(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, Nothing)


End Function


''' <summary>
''' Lets the caller choose a connection string by name while still running without a transaction.
''' </summary>
Public Shared Function pr_x_savingInterestCalculationV2( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_startdate As System.Nullable(Of DateTime) _
 , ByVal p_enddate As System.Nullable(Of DateTime) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_accountid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet
    ' Only the transaction slot is filled with Nothing; the caller's connectionStringName is
    ' passed through untouched.
    Return pr_x_savingInterestCalculationV2(Nothing, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, connectionStringName)


End Function


''' <summary>
''' Runs inside the caller's transaction while the Database is still created from the default
''' connection string name. Execution itself uses the transaction's connection.
''' </summary>
Public Shared Function pr_x_savingInterestCalculationV2( _
    ByVal transaction As DbTransaction _
 , ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_startdate As System.Nullable(Of DateTime) _
 , ByVal p_enddate As System.Nullable(Of DateTime) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_accountid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Forwards the transaction with Nothing as the name, so the full overload takes the
    ' ConfigManager default.
    Return pr_x_savingInterestCalculationV2(transaction, return_value, p_orgelementid, p_startdate, p_enddate, p_accountheadid, p_accountid, p_enteredby, [error], debug, Nothing)


End Function


Public Shared Function pr_x_savingInterestCalculationV2( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_startdate As System.Nullable(Of DateTime) _
 , ByVal p_enddate As System.Nullable(Of DateTime) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_accountid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' This procedure name is the only thing that separates the V2 command from the V1 command
    ' built above.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_x_savingInterestCalculationV2")
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If Not p_orgelementid Is Nothing Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_startdate Is Nothing Then
        db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startdate)
    Else
        db.AddParameter(command, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_enddate Is Nothing Then
        db.AddParameter(command, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_enddate)
    Else
        db.AddParameter(command, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_accountheadid Is Nothing Then
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_accountid Is Nothing Then
        db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
        db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_enteredby Is Nothing Then
        db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
    Else
        db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Kept at 400 as in V1; the posting and delete wrappers below use 4000.
    command.Parameters("@error").Size = 400
    If Not debug Is Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultDataSet As DataSet
        ' Passing the transaction makes ExecuteDataSet use that transaction's connection rather
        ' than opening and later closing one itself.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(command)
        Else
            resultDataSet = db.ExecuteDataSet(command, transaction)
        End If
        ' If the procedure returns no status, return_value keeps the caller's value: a caller that
        ' passed 0 still sees 0.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If

        Return resultDataSet

    Catch ex As Exception
        Throw ex

    Finally
        ' The State = Open guard means a connection that is already closed, or was never opened,
        ' is not closed a second time.
        If transaction Is Nothing Then
            If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try
End Function


''' <summary>
''' Posting entry point with no transaction and the default connection string name. Unlike the
''' calculation wrappers, it takes a from/to date pair, a minimum interest amount, a daily-basis
''' flag and a pass officer, and p_accountheadid comes before the dates.
''' </summary>
Public Shared Function pr_x_savingInterestPosting( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_fromdate As System.Nullable(Of DateTime) _
 , ByVal p_todate As System.Nullable(Of DateTime) _
 , ByVal p_minimuminterestamount As System.Nullable(Of Decimal) _
 , ByVal p_isdailybasis As System.Nullable(Of Boolean) _
 , ByVal p_passofficer As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Argument order is kept exactly as in the full overload, so any reordering there must be
    ' mirrored in every forwarder of this group.
    Return pr_x_savingInterestPosting(Nothing, return_value, p_orgelementid, p_accountheadid, p_fromdate, p_todate, p_minimuminterestamount, p_isdailybasis, p_passofficer, [error], debug, Nothing)


End Function


Public Shared Function pr_x_savingInterestPosting( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_fromdate As System.Nullable(Of DateTime) _
 , ByVal p_todate As System.Nullable(Of DateTime) _
 , ByVal p_minimuminterestamount As System.Nullable(Of Decimal) _
 , ByVal p_isdailybasis As System.Nullable(Of Boolean) _
 , ByVal p_passofficer As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet
    ' The caller's connection string name is passed on with no transaction.
    Return pr_x_savingInterestPosting(Nothing, return_value, p_orgelementid, p_accountheadid, p_fromdate, p_todate, p_minimuminterestamount, p_isdailybasis, p_passofficer, [error], debug, connectionStringName)


End Function


Public Shared Function pr_x_savingInterestPosting( _
    ByVal transaction As DbTransaction _
 , ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_fromdate As System.Nullable(Of DateTime) _
 , ByVal p_todate As System.Nullable(Of DateTime) _
 , ByVal p_minimuminterestamount As System.Nullable(Of Decimal) _
 , ByVal p_isdailybasis As System.Nullable(Of Boolean) _
 , ByVal p_passofficer As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Forwards the caller's transaction and Nothing for the name, which the full overload maps to
    ' the configured default.
    Return pr_x_savingInterestPosting(transaction, return_value, p_orgelementid, p_accountheadid, p_fromdate, p_todate, p_minimuminterestamount, p_isdailybasis, p_passofficer, [error], debug, Nothing)


End Function


''' <summary>
''' Full posting overload. It is the only member of this group that builds and runs the command.
''' </summary>
Public Shared Function pr_x_savingInterestPosting( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_accountheadid As System.Nullable(Of Integer) _
 , ByVal p_fromdate As System.Nullable(Of DateTime) _
 , ByVal p_todate As System.Nullable(Of DateTime) _
 , ByVal p_minimuminterestamount As System.Nullable(Of Decimal) _
 , ByVal p_isdailybasis As System.Nullable(Of Boolean) _
 , ByVal p_passofficer As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    ' Same flow as the calculation bodies: resolve the Database, add parameters, execute, copy
    ' outputs, then close the connection when no transaction is involved.
    Dim command As DbCommand = db.GetStoredProcCommand("pr_x_savingInterestPosting")
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If Not p_orgelementid Is Nothing Then
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
        db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_accountheadid Is Nothing Then
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
        db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_fromdate Is Nothing Then
        db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
    Else
        db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_todate Is Nothing Then
        db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
    Else
        db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_minimuminterestamount Is Nothing Then
        ' The minimum amount is sent as DbType.Currency rather than Decimal, so the provider binds
        ' it with its money type. For SQL Server, that type keeps four decimal places.
        db.AddParameter(command, "@p_MinimumInterestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_minimuminterestamount)
    Else
        db.AddParameter(command, "@p_MinimumInterestAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_isdailybasis Is Nothing Then
        ' Nothing here sends NULL, not False, so a caller who omits the flag leaves its meaning to
        ' the procedure.
        db.AddParameter(command, "@p_isDailyBasis", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isdailybasis)
    Else
        db.AddParameter(command, "@p_isDailyBasis", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    If Not p_passofficer Is Nothing Then
        db.AddParameter(command, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
    Else
        db.AddParameter(command, "@p_passOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The posting procedure allows a longer @error message: 4000 characters, ten times the 400
    ' used by the calculation wrappers.
    command.Parameters("@error").Size = 4000
    If Not debug Is Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultDataSet As DataSet
        ' Execution and output handling match the calculation wrappers, so a posting run inside a
        ' transaction is undone if that transaction rolls back.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(command)
        Else
            resultDataSet = db.ExecuteDataSet(command, transaction)
        End If
        ' Read after execution; a NULL status leaves the caller's return_value unchanged.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            ' [error] is replaced only by a non-null message; otherwise the caller's incoming text
            ' survives the call.
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If

        Return resultDataSet

    Catch ex As Exception
        Throw ex

    Finally
        ' Connection cleanup is skipped when a transaction was supplied, for the same ownership
        ' reason as in the calculation wrappers.
        If transaction Is Nothing Then
            If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try
End Function
''' <summary>
''' Entry point for deleting one standing instruction by id, using the default connection string
''' name and no transaction.
''' </summary>
Public Shared Function pr_x_siDelete( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionid As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Forwards with Nothing for both transaction and connection name.
    Return pr_x_siDelete(Nothing, return_value, p_standinginstructionid, [error], debug, Nothing)


End Function


Public Shared Function pr_x_siDelete( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionid As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet
    ' Keeps the caller's connection string name and runs without a transaction.
    Return pr_x_siDelete(Nothing, return_value, p_standinginstructionid, [error], debug, connectionStringName)


End Function


Public Shared Function pr_x_siDelete( _
    ByVal transaction As DbTransaction _
 , ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionid As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Runs in the caller's transaction against the default connection string name.
    Return pr_x_siDelete(transaction, return_value, p_standinginstructionid, [error], debug, Nothing)


End Function


Public Shared Function pr_x_siDelete( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionid As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If


    Dim command As DbCommand = db.GetStoredProcCommand("pr_x_siDelete")
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A Nothing id is still sent, as NULL. The wrapper does no check of its own, so what happens
    ' for a missing id is up to the procedure.
    If Not p_standinginstructionid Is Nothing Then
        db.AddParameter(command, "@p_StandingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_standinginstructionid)
    Else
        db.AddParameter(command, "@p_StandingInstructionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The delete wrapper uses the same 4000-character @error limit as posting.
    command.Parameters("@error").Size = 4000
    If Not debug Is Nothing Then
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
        db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
        command.CommandTimeout = ConfigManager.CommandTimeOut
        Dim resultDataSet As DataSet
        ' Without a transaction, the delete is committed or failed on its own; passing one lets
        ' the caller roll it back along with related changes.
        If transaction Is Nothing Then
            resultDataSet = db.ExecuteDataSet(command)
        Else
            resultDataSet = db.ExecuteDataSet(command, transaction)
        End If
        ' Status and message are copied back only when non-null, exactly as in the other bodies.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
            return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Integer))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
            [error] = CType(db.GetParameterValue(command, "@error"), String)
        End If

        Return resultDataSet

    Catch ex As Exception
        Throw ex

    Finally
        ' Closes only a connection the Database opened for this call, leaving a transaction's
        ' connection open.
        If transaction Is Nothing Then
            If Not (command.Connection Is Nothing) AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End If
    End Try
End Function
''' <summary>
''' Entry point for the standing-instruction processing procedure with no transaction and the
''' default connection string name. The schedule arrives as one string and is handed on unchanged.
''' </summary>
Public Shared Function pr_x_siProcess( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionschedulexml As String _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' p_standinginstructionschedulexml is a reference type rather than a Nullable, so Nothing
    ' passes straight through to the next overload.
    Return pr_x_siProcess(Nothing, return_value, p_standinginstructionschedulexml, p_orgelementid, p_enteredby, [error], debug, Nothing)


End Function


Public Shared Function pr_x_siProcess( _
    ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionschedulexml As String _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  , ByVal connectionStringName As String) As System.Data.DataSet
    ' The caller's connection string name is passed on with no transaction.
    Return pr_x_siProcess(Nothing, return_value, p_standinginstructionschedulexml, p_orgelementid, p_enteredby, [error], debug, connectionStringName)


End Function


''' <summary>
''' Runs inside the caller's transaction, with Nothing for the connection string name.
''' </summary>
Public Shared Function pr_x_siProcess( _
    ByVal transaction As DbTransaction _
 , ByRef return_value As System.Nullable(Of Integer) _
 , ByVal p_standinginstructionschedulexml As String _
 , ByVal p_orgelementid As System.Nullable(Of Integer) _
 , ByVal p_enteredby As System.Nullable(Of Integer) _
 , ByRef [error] As String _
 , ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
    ' Forwards the transaction and Nothing for the name, following the same forwarding pattern as
    ' the other groups.
    Return pr_x_siProcess(transaction, return_value, p_standinginstructionschedulexml, p_orgelementid, p_enteredby, [error], debug, Nothing)


End Function

End Class
