' Wraps several stored procedures behind shared functions. Each one picks a Database from a named
' or default connection string, builds a stored-procedure command, maps nullable arguments to
' typed parameters, runs it with ExecuteDataSet and returns the DataSet. After the call it copies
' the procedure's return code, and for some procedures an error text, back into ByRef arguments.
' Each procedure has one full overload that does the work. Up to three shorter overloads pass
' Nothing for the transaction, the connection string name or both. A null transaction means the
' method runs on its own connection and closes it in Finally. A supplied transaction leaves the
' connection to the caller.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_g_TruncateOrDeleteAbnormalBalances"


''' <summary>
''' Runs pr_g_TruncateOrDeleteAbnormalBalances for an account head, an as-on date and an org
''' element, and returns every result set the procedure produces. On return, return_value holds the
''' procedure's return code when the database supplied one. If transaction is Nothing, the call
''' opens and closes its own connection. Otherwise it runs inside the caller's transaction, so a
''' rollback by the caller undoes its effects. Passing Nothing or an empty string for
''' connectionStringName selects ConfigManager.ConnectionStringName.
''' </summary>
Public Shared Function pr_g_TruncateOrDeleteAbnormalBalances(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal connectionStringName as String) As DataSet
Dim db As Database

' String.IsNullOrEmpty treats Nothing and "" alike. Both fall back to the configured default name,
' so the shorter overloads can pass Nothing.
If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

' GetStoredProcCommand sets CommandType to StoredProcedure. The parameter names added below must
' match the procedure's own parameter names.
Dim command As DbCommand = db.GetStoredProcCommand("pr_g_TruncateOrDeleteAbnormalBalances")
' The ReturnValue direction receives the procedure's RETURN code. The return_value passed in is
' not sent as input; it stays unchanged only if the database hands back DBNull.
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' Each nullable input becomes DBNull when it has no value, so the procedure sees SQL NULL. For
' example, p_accountheadid = Nothing sends NULL for @p_AccountHeadId, while 42 sends 42.
If p_accountheadid.HasValue Then
    db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
Else
    db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_asondate.HasValue Then
    db.AddParameter(command, "@p_Asondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
Else
    db.AddParameter(command, "@p_Asondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_orgelementid.HasValue Then
    db.AddParameter(command, "@p_OrgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
Else
    db.AddParameter(command, "@p_OrgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

Try
    ' The timeout comes from shared configuration, so every procedure in this class waits the same
    ' configured number of seconds before ADO.NET cancels the command.
    command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
    Dim executeDataSet As DataSet

    ' Without a transaction, Enterprise Library's ExecuteDataSet(command) manages the connection
    ' itself. With a transaction, the command is bound to that transaction's connection, which
    ' must still be open.
    If transaction Is Nothing Then
        executeDataSet = db.ExecuteDataSet(command)
    Else
        executeDataSet = db.ExecuteDataSet(command, transaction)
    End If
    ' Output and return values can be read only after execution. The DBNull check keeps CType from
    ' failing on a missing return code.
    If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
    End If

    Return executeDataSet
Catch ex As Exception
    Throw (ex)
Finally
    ' Only a connection this method owns is closed. When the caller supplied a transaction, its
    ' connection must stay open for later commands and the commit. Both the Nothing check and the
    ' Open check are needed, because command.Connection may be unset or already closed at this
    ' point.
    If transaction Is Nothing Then
        If (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
            command.Connection.Close()
        End If
    End If
End Try
End Function

#End Region

#Region "pr_g_UpdateAbnormalBalances"


''' <summary>
''' Calls pr_g_UpdateAbnormalBalances with the same three inputs, and sends them with the same
''' parameter names as the truncate-or-delete call. Connection choice, transaction handling, timeout
''' and return-code read-back all follow the pattern described above.
''' </summary>
Public Shared Function pr_g_UpdateAbnormalBalances(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal connectionStringName as String) As DataSet
Dim db As Database

If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = db.GetStoredProcCommand("pr_g_UpdateAbnormalBalances")
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' A Nothing account head, date or org element is sent as NULL, so it is up to the procedure how it
' treats an unspecified filter.
If p_accountheadid.HasValue Then
    db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
Else
    db.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_asondate.HasValue Then
    db.AddParameter(command, "@p_Asondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
Else
    db.AddParameter(command, "@p_Asondate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_orgelementid.HasValue Then
    db.AddParameter(command, "@p_OrgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
Else
    db.AddParameter(command, "@p_OrgelementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

Try
    command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
    Dim executeDataSet As DataSet

    If transaction Is Nothing Then
        executeDataSet = db.ExecuteDataSet(command)
    Else
        executeDataSet = db.ExecuteDataSet(command, transaction)
    End If
    ' return_value is set only when the procedure produced a non-null return code.
    If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
    End If

    Return executeDataSet
Catch ex As Exception
    Throw (ex)
Finally
    ' The connection is closed only when no transaction was passed in. A transactional caller must
    ' commit or roll back on its own connection.
    If transaction Is Nothing Then
        If (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
            command.Connection.Close()
        End If
    End If
End Try
End Function

''' <summary>
''' Convenience form: no transaction and the default connection string. Example:
''' pr_g_UpdateAbnormalBalances(rv, 3, asOn, 1) runs on a fresh connection from
''' ConfigManager.ConnectionStringName, and rv receives the return code.
''' </summary>
Public Shared Function pr_g_UpdateAbnormalBalances(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32)) As DataSet
     Return pr_g_UpdateAbnormalBalances(Nothing, return_value,p_accountheadid,p_asondate,p_orgelementid,Nothing)
End Function

''' <summary>
''' Runs outside any transaction against the named connection string. Nothing or "" still falls back
''' to the configured default.
''' </summary>
Public Shared Function pr_g_UpdateAbnormalBalances(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal connectionStringName as String) As DataSet
     Return pr_g_UpdateAbnormalBalances(Nothing, return_value,p_accountheadid,p_asondate,p_orgelementid,connectionStringName)
End Function

''' <summary>
''' Joins the caller's transaction while using the default connection string name to create the
''' Database object.
''' </summary>
Public Shared Function pr_g_UpdateAbnormalBalances(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_asondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32)) As DataSet
     Return pr_g_UpdateAbnormalBalances(transaction, return_value,p_accountheadid,p_asondate,p_orgelementid,Nothing)
End Function

#End Region

#Region "pr_g_UpdateG_AbnormalBalance"


''' <summary>
''' Runs pr_g_UpdateG_AbnormalBalance with a transaction date, org element, user and an XML text
''' payload. It also passes an InputOutput error string and a debug flag. After execution both
''' return_value and [error] are refreshed from the command, so callers should inspect both.
''' </summary>
Public Shared Function pr_g_UpdateG_AbnormalBalance(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
Dim db As Database

If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = db.GetStoredProcCommand("pr_g_UpdateG_AbnormalBalance")
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
If p_transactiondate.HasValue Then
    db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
Else
    db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_orgelementid.HasValue Then
    db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
Else
    db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_userid.HasValue Then
    db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
Else
    db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If


' A Nothing XML string is sent as SQL NULL rather than an empty string.
If p_xml IsNot Nothing Then
    db.AddParameter(command, "@p_Xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
Else
    db.AddParameter(command, "@p_Xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If
' DbType.AnsiString makes this a non-Unicode string parameter. The fixed Size of 8000 is set after
' creation because AddParameter here does not take a size argument.
command.Parameters("@p_Xml").Size = 8000

' The error parameter is InputOutput, so the caller's current [error] text is sent in and the
' procedure may overwrite it. It is added without a null check, so the Nothing case depends on how
' AddParameter handles a null value.
db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' Output string parameters need an explicit Size to receive a value. At 4000, the returned message
' can be at most 4000 characters.
command.Parameters("@error").Size = 4000

' This procedure's flag is named @Debug. The name must match the procedure exactly as declared.
If debug.HasValue Then
    db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
    db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

Try
    command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
    Dim executeDataSet As DataSet

    If transaction Is Nothing Then
        executeDataSet = db.ExecuteDataSet(command)
    Else
        executeDataSet = db.ExecuteDataSet(command, transaction)
    End If
    If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
    End If
    ' [error] is replaced only when the procedure left a non-null value. Otherwise the caller
    ' keeps whatever string it passed in.
    If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = CStr(db.GetParameterValue(command, "@error"))
    End If

    Return executeDataSet
Catch ex As Exception
    Throw (ex)
Finally
    If transaction Is Nothing Then
        If (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
            command.Connection.Close()
        End If
    End If
End Try
End Function

''' <summary>
''' Short form with no transaction and the default connection string. [error] is still passed ByRef,
''' so the caller sees any message written back.
''' </summary>
Public Shared Function pr_g_UpdateG_AbnormalBalance(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
     Return pr_g_UpdateG_AbnormalBalance(Nothing, return_value,p_transactiondate,p_orgelementid,p_userid,p_xml,[error],debug,Nothing)
End Function

Public Shared Function pr_g_UpdateG_AbnormalBalance(ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
     ' Own-connection form against a chosen connection string. The ByRef [error] and return_value
     ' flow through unchanged to the full overload.
     Return pr_g_UpdateG_AbnormalBalance(Nothing, return_value,p_transactiondate,p_orgelementid,p_userid,p_xml,[error],debug,connectionStringName)
End Function

Public Shared Function pr_g_UpdateG_AbnormalBalance(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_transactiondate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_xml As String, ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
     ' Transactional form with the default connection string. The caller's transaction owns the
     ' connection, so it is left open afterward.
     Return pr_g_UpdateG_AbnormalBalance(transaction, return_value,p_transactiondate,p_orgelementid,p_userid,p_xml,[error],debug,Nothing)
End Function

#End Region

#Region "pr_g_UpdateHoGl"


''' <summary>
''' Runs pr_g_UpdateHoGl for an org element and working date with an InputOutput error string and a
''' debug flag. The result handling matches the other procedures: the return code and any non-null
''' error text are copied back to the ByRef arguments.
''' </summary>
Public Shared Function pr_g_UpdateHoGl(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
Dim db As Database

If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = db.GetStoredProcCommand("pr_g_UpdateHoGl")
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
If p_orgelementid.HasValue Then
    ' Parameter names here use a lower-case first word, @p_orgElementId and @p_workingDate,
    ' following this procedure's own declarations rather than the casing used by the other
    ' procedures.
    db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
Else
    db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_workingdate.HasValue Then
    db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
Else
    db.AddParameter(command, "@p_workingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' This error buffer is 2000 characters, half the size used for the other procedures' error
' parameters, so longer messages cannot come back through it.
command.Parameters("@error").Size = 2000

If debug.HasValue Then
    ' Here the flag is @debug in lower case, unlike @Debug in pr_g_UpdateG_AbnormalBalance.
    db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
    db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

Try
    command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
    Dim executeDataSet As DataSet

    If transaction Is Nothing Then
        executeDataSet = db.ExecuteDataSet(command)
    Else
        executeDataSet = db.ExecuteDataSet(command, transaction)
    End If
    If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
    End If
    ' Same read-back rule as above: only a non-null @error value replaces the caller's string.
    If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
        [error] = CStr(db.GetParameterValue(command, "@error"))
    End If

    Return executeDataSet
Catch ex As Exception
    Throw (ex)
Finally
    If transaction Is Nothing Then
        If (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
            command.Connection.Close()
        End If
    End If
End Try
End Function

Public Shared Function pr_g_UpdateHoGl(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
     ' Example: pr_g_UpdateHoGl(rv, 5, today, err, False) runs on the default connection with no
     ' transaction. It closes that connection afterward and fills rv and err from the procedure.
     Return pr_g_UpdateHoGl(Nothing, return_value,p_orgelementid,p_workingdate,[error],debug,Nothing)
End Function

Public Shared Function pr_g_UpdateHoGl(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
     Return pr_g_UpdateHoGl(Nothing, return_value,p_orgelementid,p_workingdate,[error],debug,connectionStringName)
End Function

Public Shared Function pr_g_UpdateHoGl(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_workingdate As System.Nullable(Of DateTime), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
     ' Runs inside the caller's transaction using the default connection string name for the
     ' Database object.
     Return pr_g_UpdateHoGl(transaction, return_value,p_orgelementid,p_workingdate,[error],debug,Nothing)
End Function

#End Region

#Region "pr_g_UpdatePosition"


''' <summary>
''' Runs pr_g_UpdatePosition with only an error string and a debug flag besides the return code.
''' Here [error] is ByVal and an Input parameter, so any text the procedure might produce is never
''' returned to the caller. Only return_value is written back.
''' </summary>
Public Shared Function pr_g_UpdatePosition(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
Dim db As Database

If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = db.GetStoredProcCommand("pr_g_UpdatePosition")
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' A Nothing error string is sent as NULL. The size of 4000 applies in either case.
If [error] IsNot Nothing Then
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, [error])
Else
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If
command.Parameters("@error").Size = 4000

If debug.HasValue Then
    db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
    db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

Try
    command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
    Dim executeDataSet As DataSet

    If transaction Is Nothing Then
        executeDataSet = db.ExecuteDataSet(command)
    Else
        executeDataSet = db.ExecuteDataSet(command, transaction)
    End If
    If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        ' The return code is the only value copied back from this procedure.
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
    End If

    Return executeDataSet
Catch ex As Exception
    Throw (ex)
Finally
    If transaction Is Nothing Then
        ' Connection cleanup again applies only when this method opened its own connection.
        If (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
            command.Connection.Close()
        End If
    End If
End Try
End Function

Public Shared Function pr_g_UpdatePosition(ByRef return_value As System.Nullable(Of Int32), ByVal [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
     ' Short form with no transaction and the default connection string.
     Return pr_g_UpdatePosition(Nothing, return_value,[error],debug,Nothing)
End Function

Public Shared Function pr_g_UpdatePosition(ByRef return_value As System.Nullable(Of Int32), ByVal [error] As System.String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName as String) As DataSet
     ' Own-connection form against the named connection string.
     Return pr_g_UpdatePosition(Nothing, return_value,[error],debug,connectionStringName)
End Function

Public Shared Function pr_g_UpdatePosition(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
     ' Transactional form with the default connection string name.
     Return pr_g_UpdatePosition(transaction, return_value,[error],debug,Nothing)
End Function

#End Region

#Region "pr_g_blockProcess"


''' <summary>
''' Runs pr_g_blockProcess with the id of the blocking user and the process id. Unlike the other
''' procedures, debug here is a nullable Int32 sent as DbType.Int32, so callers pass a number rather
''' than True or False.
''' </summary>
Public Shared Function pr_g_blockProcess(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_blockedby As System.Nullable(Of Int32), ByVal p_processid As System.Nullable(Of Int32), ByVal debug As System.Nullable(Of Int32), ByVal connectionStringName as String) As DataSet
Dim db As Database

If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
End If

Dim command As DbCommand = db.GetStoredProcCommand("pr_g_blockProcess")
db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
' Either id may be Nothing, which is sent as SQL NULL.
If p_blockedby.HasValue Then
    db.AddParameter(command, "@p_blockedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_blockedby)
Else
    db.AddParameter(command, "@p_blockedBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If p_processid.HasValue Then
    db.AddParameter(command, "@p_processId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_processid)
Else
    db.AddParameter(command, "@p_processId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

If debug.HasValue Then
    ' The debug value is forwarded as an integer exactly as given, for example 1, or NULL when
    ' absent.
    db.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, debug)
Else
    db.AddParameter(command, "@debug", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
End If

Try
    command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
    Dim executeDataSet As DataSet

    If transaction Is Nothing Then
        executeDataSet = db.ExecuteDataSet(command)
    Else
        executeDataSet = db.ExecuteDataSet(command, transaction)
    End If
    If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
        ' The procedure's return code is the only result besides the DataSet.
        return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
    End If

    Return executeDataSet
Catch ex As Exception
    Throw (ex)
Finally
    If transaction Is Nothing Then
        If (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
            command.Connection.Close()
        End If
    End If
End Try
End Function

Public Shared Function pr_g_blockProcess(ByRef return_value As System.Nullable(Of Int32), ByVal p_blockedby As System.Nullable(Of Int32), ByVal p_processid As System.Nullable(Of Int32), ByVal debug As System.Nullable(Of Int32)) As DataSet
     ' Short form with no transaction and the default connection string.
     Return pr_g_blockProcess(Nothing, return_value,p_blockedby,p_processid,debug,Nothing)
End Function

Public Shared Function pr_g_blockProcess(ByRef return_value As System.Nullable(Of Int32), ByVal p_blockedby As System.Nullable(Of Int32), ByVal p_processid As System.Nullable(Of Int32), ByVal debug As System.Nullable(Of Int32), ByVal connectionStringName as String) As DataSet
     ' Own-connection form against the named connection string.
     Return pr_g_blockProcess(Nothing, return_value,p_blockedby,p_processid,debug,connectionStringName)
End Function

Public Shared Function pr_g_blockProcess(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_blockedby As System.Nullable(Of Int32), ByVal p_processid As System.Nullable(Of Int32), ByVal debug As System.Nullable(Of Int32)) As DataSet
     ' Joins the caller's transaction while creating the Database from the default connection
     ' string name.
     Return pr_g_blockProcess(transaction, return_value,p_blockedby,p_processid,debug,Nothing)
End Function

#End Region

#Region "pr_g_getAccountHead"


''' <summary>
''' Runs pr_g_getAccountHead through the five-argument overload that takes a transaction, return
''' code, select criteria, row count and connection string name. This form passes no transaction and
''' no connection string name, so the configured default connection is used.
''' </summary>
Public Shared Function pr_g_getAccountHead(ByRef return_value As System.Nullable(Of Int32), ByVal select_criteria As System.String, ByVal rowcount As System.Nullable(Of Int32)) As DataSet
     Return pr_g_getAccountHead(Nothing, return_value,select_criteria,rowcount,Nothing)
End Function

Public Shared Function pr_g_getAccountHead(ByRef return_value As System.Nullable(Of Int32), ByVal select_criteria As System.String, ByVal rowcount As System.Nullable(Of Int32), ByVal connectionStringName as String) As DataSet
     ' Same forwarding with a chosen connection string name and no transaction.
     Return pr_g_getAccountHead(Nothing, return_value,select_criteria,rowcount,connectionStringName)
End Function

Public Shared Function pr_g_getAccountHead(ByVal transaction as DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal select_criteria As System.String, ByVal rowcount As System.Nullable(Of Int32)) As DataSet
     ' Same forwarding inside the caller's transaction with the default connection string name.
     Return pr_g_getAccountHead(transaction, return_value,select_criteria,rowcount,Nothing)
End Function

#End Region

End Class
