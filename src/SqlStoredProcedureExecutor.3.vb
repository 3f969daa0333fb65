' Wraps SQL stored procedures as static methods that each return the procedure's result sets as a
' DataSet and hand back its return code and any output parameters through ByRef arguments. Every
' procedure has one full method that does the work; any shorter overloads only fill in Nothing for
' the transaction or the connection-string name and forward to it. The full method picks a
' Database by name, builds a stored-procedure command, adds every parameter, and runs it either on
' its own connection or inside the caller's DbTransaction. It copies return and output values back
' only after execution succeeds, and it closes the connection afterwards only when no transaction
' was supplied.
Option Strict On
Option Explicit On
Option Infer Off
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Pr_a_SB_GetUsersBM"

  Public Shared Function Pr_a_SB_GetUsersBM(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loginname As String, p_orgelementid As Nullable(Of Integer), p_level As String, p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

    Dim db As Database

    ' String.IsNullOrEmpty treats Nothing and an empty name the same way, so both fall back to
    ' ConfigManager.ConnectionStringName. Any non-empty name is passed to the factory as given.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' The command is created as a stored-procedure call, so every parameter name added below must
    ' match a parameter declared by Pr_a_SB_GetUsersBM.
    Dim command As DbCommand = db.GetStoredProcCommand("Pr_a_SB_GetUsersBM")

    ' The caller's current return_value is attached as the Value, but ReturnValue direction means
    ' the real result is read back only after execution and copied into return_value.
    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Only a Nothing reference becomes DBNull. An empty string "" is not Nothing, so it is sent as
    ' an empty string and not as NULL.
    If Not p_loginname Is Nothing Then
      db.AddParameter(command, "@p_LoginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_loginname)
    Else
      db.AddParameter(command, "@p_LoginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The size is set after the parameter is added because this AddParameter overload takes no
    ' size argument; the lookup by name works only because the parameter was added just above
    ' under exactly this name.
    command.Parameters("@p_LoginName").Size = 100

    ' A Nullable with no value is sent as DBNull; for example, p_orgelementid = Nothing gives a
    ' NULL @p_OrgElementId, while 0 is sent as the integer 0.
    If p_orgelementid.HasValue Then
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If Not p_level Is Nothing Then
      db.AddParameter(command, "@p_Level", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_level)
    Else
      db.AddParameter(command, "@p_Level", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    command.Parameters("@p_Level").Size = 100

    If p_rowcount.HasValue Then
      db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
    Else
      db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Unlike the input parameters, this InputOutput parameter sends the caller's current
    ' p_out_totalrowcount unchanged with no DBNull substitution, and the same variable receives
    ' the procedure's output afterwards.
    db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

    If Not p_criteria Is Nothing Then
      db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
    Else
      db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' Criteria text gets a 1000-character declared length, wider than the 100 used for the login
    ' name and level.
    command.Parameters("@p_criteria").Size = 1000

    ' Every input parameter uses the same rule: HasValue decides between the value and DBNull.
    If debug.HasValue Then
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' The timeout is set before branching so both the standalone and the transactional execution
      ' use the configured value.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      ' Without a transaction, the Database object supplies and opens a connection for this call.
      ' With one, the command runs on the transaction's connection, so the work commits or rolls
      ' back with the caller's transaction.
      If transaction Is Nothing Then
        Dim _returnValue As DataSet = db.ExecuteDataSet(command)
        ' Output values are read only after ExecuteDataSet has filled the DataSet and finished
        ' reading. An output is assigned only when it is not DBNull, so a NULL result leaves the
        ' caller's variable as it was: a caller passing p_out_totalrowcount = 5 still sees 5 if
        ' the procedure returns NULL.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
          p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
        End If
        Return _returnValue
      Else
        ' This transactional branch repeats the same read-back rules, so both paths give callers
        ' identical ByRef behaviour.
        Dim _returnValue As DataSet = db.ExecuteDataSet(command, transaction)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
          p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
        End If
        Return _returnValue
      End If
    Catch ex As Exception
      ' Any failure from creating, running or reading the command reaches the caller. The ByRef
      ' outputs are assigned only after a successful execution, so on failure they keep the values
      ' the caller passed in.
      Throw ex
    Finally
      ' The connection is closed only when this method ran without a transaction, because a
      ' transaction's connection belongs to the caller and must stay open for commit or rollback.
      ' AndAlso short-circuits, so a command with no connection is never dereferenced.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

#End Region

#Region "Pr_a_SB_GetUsersSA"

  ''' <summary>
  ''' These convenience overloads pass Nothing for the transaction, the connection-string name, or
  ''' both. Nothing means running on a connection this call manages itself and using the configured
  ''' default connection string.
  ''' </summary>
  Public Shared Function Pr_a_SB_GetUsersSA(ByRef return_value As Nullable(Of Integer), p_loginname As String, p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, debug As Nullable(Of Boolean)) As DataSet
    Return Pr_a_SB_GetUsersSA(Nothing, return_value, p_loginname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
  End Function

  Public Shared Function Pr_a_SB_GetUsersSA(ByRef return_value As Nullable(Of Integer), p_loginname As String, p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
    Return Pr_a_SB_GetUsersSA(Nothing, return_value, p_loginname, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
  End Function

  Public Shared Function Pr_a_SB_GetUsersSA(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loginname As String, p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, debug As Nullable(Of Boolean)) As DataSet
    Return Pr_a_SB_GetUsersSA(transaction, return_value, p_loginname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
  End Function

  Public Shared Function Pr_a_SB_GetUsersSA(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_loginname As String, p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), p_criteria As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

    Dim db As Database

    ' An empty or Nothing name selects ConfigManager.ConnectionStringName, exactly as in the other
    ' wrappers.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim command As DbCommand = db.GetStoredProcCommand("Pr_a_SB_GetUsersSA")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    If Not p_loginname Is Nothing Then
      db.AddParameter(command, "@p_LoginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_loginname)
    Else
      db.AddParameter(command, "@p_LoginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The login name gets a declared length of 100, set after adding because the overload used
    ' takes no size.
    command.Parameters("@p_LoginName").Size = 100

    If p_rowcount.HasValue Then
      db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
    Else
      db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The caller's p_out_totalrowcount is sent in as is and replaced only if the procedure returns
    ' a non-NULL value.
    db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

    If Not p_criteria Is Nothing Then
      db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
    Else
      db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    command.Parameters("@p_criteria").Size = 1000

    If debug.HasValue Then
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      ' A Nothing transaction means a connection owned by this call; otherwise the command joins
      ' the caller's transaction.
      If transaction Is Nothing Then
        Dim _returnValue As DataSet = db.ExecuteDataSet(command)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        ' The total row count is copied back only when non-NULL; a NULL result leaves the caller's
        ' earlier value in place.
        If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
          p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
        End If
        Return _returnValue
      Else
        Dim _returnValue As DataSet = db.ExecuteDataSet(command, transaction)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
          p_out_totalrowcount = CType(db.GetParameterValue(command, "@p_out_totalRowCount"), Nullable(Of Integer))
        End If
        Return _returnValue
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' Only a connection this call obtained is closed; a transaction's connection is left open
      ' for the caller.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

#End Region

#Region "Pr_b_GetCardNo"

  ''' <summary>
  ''' Each shorter overload forwards with Nothing for the missing transaction and connection name,
  ''' so they all share the full method's behaviour.
  ''' </summary>
  Public Shared Function Pr_b_GetCardNo(ByRef return_value As Nullable(Of Integer), p_cardno As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
    Return Pr_b_GetCardNo(Nothing, return_value, p_cardno, [error], debug, Nothing)
  End Function

  Public Shared Function Pr_b_GetCardNo(ByRef return_value As Nullable(Of Integer), p_cardno As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
    Return Pr_b_GetCardNo(Nothing, return_value, p_cardno, [error], debug, connectionStringName)
  End Function

  Public Shared Function Pr_b_GetCardNo(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_cardno As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
    Return Pr_b_GetCardNo(transaction, return_value, p_cardno, [error], debug, Nothing)
  End Function

  Public Shared Function Pr_b_GetCardNo(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_cardno As Nullable(Of Integer), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    ' Parameter names below, including @Debug, are spelled as this procedure declares them.
    Dim command As DbCommand = db.GetStoredProcCommand("Pr_b_GetCardNo")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' A card number with no value is sent as DBNull rather than 0.
    If p_cardno.HasValue Then
      db.AddParameter(command, "@p_cardno", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cardno)
    Else
      db.AddParameter(command, "@p_cardno", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' [error] is bracketed because Error is a Visual Basic keyword. The caller's current string,
    ' Nothing included, is sent in as is through this InputOutput parameter.
    db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The 4000 size is the declared length for the text going in and for the message the procedure
    ' writes back.
    command.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' Applied before either execution branch so both use the configured timeout.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        Dim _returnValue As DataSet = db.ExecuteDataSet(command)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        ' CStr converts the returned value to a String. A NULL result skips the assignment, so
        ' [error] keeps the text the caller passed in.
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
          [error] = CStr(db.GetParameterValue(command, "@error"))
        End If
        Return _returnValue
      Else
        Dim _returnValue As DataSet = db.ExecuteDataSet(command, transaction)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        ' Same read-back inside the caller's transaction.
        If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
          [error] = CStr(db.GetParameterValue(command, "@error"))
        End If
        Return _returnValue
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when no transaction was given; a transactional connection
      ' stays with the caller.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

#End Region

#Region "Pr_b_GetContributorList"

  ''' <summary>
  ''' Forwards with Nothing for the transaction and connection name, meaning the default connection
  ''' and no transaction.
  ''' </summary>
  Public Shared Function Pr_b_GetContributorList(ByRef return_value As Nullable(Of Integer), p_parentclientid As Nullable(Of Integer), p_criteria As String) As DataSet
    Return Pr_b_GetContributorList(Nothing, return_value, p_parentclientid, p_criteria, Nothing)
  End Function

  Public Shared Function Pr_b_GetContributorList(ByRef return_value As Nullable(Of Integer), p_parentclientid As Nullable(Of Integer), p_criteria As String, connectionStringName As String) As DataSet
    Return Pr_b_GetContributorList(Nothing, return_value, p_parentclientid, p_criteria, connectionStringName)
  End Function

  Public Shared Function Pr_b_GetContributorList(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_parentclientid As Nullable(Of Integer), p_criteria As String) As DataSet
    Return Pr_b_GetContributorList(transaction, return_value, p_parentclientid, p_criteria, Nothing)
  End Function

  ''' <summary>
  ''' Does the work for every Pr_b_GetContributorList overload. The only value handed back besides
  ''' the DataSet is the return code.
  ''' </summary>
  Public Shared Function Pr_b_GetContributorList(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_parentclientid As Nullable(Of Integer), p_criteria As String, connectionStringName As String) As DataSet

    Dim db As Database

    ' Nothing or an empty name selects the configured default connection string.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim command As DbCommand = db.GetStoredProcCommand("Pr_b_GetContributorList")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' A missing parent client id is sent as DBNull.
    If p_parentclientid.HasValue Then
      db.AddParameter(command, "@p_parentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parentclientid)
    Else
      db.AddParameter(command, "@p_parentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' Only Nothing becomes DBNull; an empty criteria string is sent as an empty string.
    If Not p_criteria Is Nothing Then
      db.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
    Else
      db.AddParameter(command, "@p_Criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If
    ' The name here is @p_Criteria, and the lookup for setting the size must use exactly the name
    ' added just above.
    command.Parameters("@p_Criteria").Size = 1000

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        Dim _returnValue As DataSet = db.ExecuteDataSet(command)
        ' return_value is overwritten only when the procedure's return value is not DBNull.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        Return _returnValue
      Else
        Dim _returnValue As DataSet = db.ExecuteDataSet(command, transaction)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        Return _returnValue
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' As in every wrapper, only a connection this call obtained itself is closed here.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

#End Region

#Region "Pr_b_GetDocsubmtd"

  ''' <summary>
  ''' Forwards with Nothing for the transaction and connection name.
  ''' </summary>
  Public Shared Function Pr_b_GetDocsubmtd(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_pmiedldetailid As Nullable(Of Integer)) As DataSet
    Return Pr_b_GetDocsubmtd(Nothing, return_value, p_accountid, p_pmiedldetailid, Nothing)
  End Function

  Public Shared Function Pr_b_GetDocsubmtd(ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_pmiedldetailid As Nullable(Of Integer), connectionStringName As String) As DataSet
    Return Pr_b_GetDocsubmtd(Nothing, return_value, p_accountid, p_pmiedldetailid, connectionStringName)
  End Function

  Public Shared Function Pr_b_GetDocsubmtd(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_pmiedldetailid As Nullable(Of Integer)) As DataSet
    Return Pr_b_GetDocsubmtd(transaction, return_value, p_accountid, p_pmiedldetailid, Nothing)
  End Function

  ''' <summary>
  ''' Does the work for every Pr_b_GetDocsubmtd overload. It sends two nullable integer ids and
  ''' returns the rows plus the return code.
  ''' </summary>
  Public Shared Function Pr_b_GetDocsubmtd(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_accountid As Nullable(Of Integer), p_pmiedldetailid As Nullable(Of Integer), connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim command As DbCommand = db.GetStoredProcCommand("Pr_b_GetDocsubmtd")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Each id with no value is sent as DBNull, so an empty Nullable never reaches the procedure as
    ' 0.
    If p_accountid.HasValue Then
      db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
    Else
      db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_pmiedldetailid.HasValue Then
      db.AddParameter(command, "@p_pmiEdlDetailId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pmiedldetailid)
    Else
      db.AddParameter(command, "@p_pmiEdlDetailId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      ' The transaction decides which connection runs the command, exactly as in the other
      ' wrappers.
      If transaction Is Nothing Then
        Dim _returnValue As DataSet = db.ExecuteDataSet(command)
        ' The return code is copied only when non-NULL, leaving the caller's value otherwise.
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        Return _returnValue
      Else
        Dim _returnValue As DataSet = db.ExecuteDataSet(command, transaction)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        Return _returnValue
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' A transactional connection is left open for the caller to commit or roll back.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

#End Region

#Region "Pr_b_GetLastDateOfFinYear"

  ''' <summary>
  ''' Forwards with Nothing for the transaction and connection name. The last working date comes
  ''' back through the ByRef p_out_lastworkingdate.
  ''' </summary>
  Public Shared Function Pr_b_GetLastDateOfFinYear(ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), ByRef p_out_lastworkingdate As Nullable(Of DateTime), debug As Nullable(Of Boolean)) As DataSet
    Return Pr_b_GetLastDateOfFinYear(Nothing, return_value, p_financialyearid, p_out_lastworkingdate, debug, Nothing)
  End Function

  Public Shared Function Pr_b_GetLastDateOfFinYear(ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), ByRef p_out_lastworkingdate As Nullable(Of DateTime), debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
    Return Pr_b_GetLastDateOfFinYear(Nothing, return_value, p_financialyearid, p_out_lastworkingdate, debug, connectionStringName)
  End Function

  Public Shared Function Pr_b_GetLastDateOfFinYear(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), ByRef p_out_lastworkingdate As Nullable(Of DateTime), debug As Nullable(Of Boolean)) As DataSet
    Return Pr_b_GetLastDateOfFinYear(transaction, return_value, p_financialyearid, p_out_lastworkingdate, debug, Nothing)
  End Function

  ''' <summary>
  ''' Does the work for every Pr_b_GetLastDateOfFinYear overload. It sends the financial year id and
  ''' reads back a nullable DateTime output along with the return code.
  ''' </summary>
  Public Shared Function Pr_b_GetLastDateOfFinYear(transaction As Global.System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), p_financialyearid As Nullable(Of Integer), ByRef p_out_lastworkingdate As Nullable(Of DateTime), debug As Nullable(Of Boolean), connectionStringName As String) As DataSet

    Dim db As Database

    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If

    Dim command As DbCommand = db.GetStoredProcCommand("Pr_b_GetLastDateOfFinYear")

    db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    If p_financialyearid.HasValue Then
      db.AddParameter(command, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
    Else
      db.AddParameter(command, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' This DateTime InputOutput parameter sends the caller's current p_out_lastworkingdate, with
    ' no DBNull substitution, and receives the procedure's date into the same variable.
    db.AddParameter(command, "@p_Out_lastWorkingDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_lastworkingdate)

    If debug.HasValue Then
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      If transaction Is Nothing Then
        Dim _returnValue As DataSet = db.ExecuteDataSet(command)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        ' The boxed DateTime result is converted to Nullable(Of DateTime). A NULL result skips the
        ' assignment, so a caller that passed Nothing still has Nothing afterwards.
        If Not IsDBNull(db.GetParameterValue(command, "@p_Out_lastWorkingDate")) Then
          p_out_lastworkingdate = CType(db.GetParameterValue(command, "@p_Out_lastWorkingDate"), Nullable(Of DateTime))
        End If
        Return _returnValue
      Else
        Dim _returnValue As DataSet = db.ExecuteDataSet(command, transaction)
        If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
          return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
        End If
        ' Same date read-back when running inside the caller's transaction.
        If Not IsDBNull(db.GetParameterValue(command, "@p_Out_lastWorkingDate")) Then
          p_out_lastworkingdate = CType(db.GetParameterValue(command, "@p_Out_lastWorkingDate"), Nullable(Of DateTime))
        End If
        Return _returnValue
      End If
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only for calls made without a transaction; the caller owns a
      ' transaction's connection.
      If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
        command.Connection.Close()
      End If
    End Try

  End Function

#End Region

End Class
