' Wraps stored procedures as shared functions that return each procedure's result sets as a
' DataSet. For each procedure, the shorter overloads forward to an overload that takes both a
' transaction and a connection string name, and they pass Nothing for whatever the caller left
' out. That full overload gets a Database from DatabaseFactory, falling back to
' ConfigManager.ConnectionStringName. It builds a stored-procedure command in which empty Nullable
' inputs become DBNull, applies ConfigManager.CommandTimeOut, and runs the command either on its
' own or inside the caller's transaction. The return value, @error and any output amount are
' copied back into the ByRef arguments only after execution, and the connection is closed
' afterwards only when no transaction was supplied.
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


  ''' <summary>
  ''' Overload for callers with no transaction. It passes Nothing as the transaction, so the command
  ''' runs on a connection of its own, and it forwards the caller's connection string name
  ''' unchanged.
  ''' </summary>
  Public Shared Function pr_x_GetCommulativeAbnormalBalances(ByRef return_value As Nullable(Of Int32), _
                                                             ByVal p_orgelementid As Nullable(Of Int32), _
                                                             ByVal p_userid As Nullable(Of Int32), _
                                                             ByVal p_fromdate As Nullable(Of Date), _
                                                             ByVal p_todate As Nullable(Of Date), _
                                                             ByVal p_createdon As Nullable(Of Date), _
                                                             ByRef [error] As String, _
                                                             ByVal debug As Nullable(Of Boolean), _
                                                             ByVal connectionStringName As String _
                                                             ) As DataSet
    ' return_value and [error] are ByRef here and in the target overload, so the values the full
    ' overload writes back after execution reach this caller's variables.
    Return pr_x_GetCommulativeAbnormalBalances(Nothing, _
                                               return_value, _
                                               p_orgelementid, _
                                               p_userid, _
                                               p_fromdate, _
                                               p_todate, _
                                               p_createdon, _
                                               [error], _
                                               debug, _
                                               connectionStringName)
  End Function

  ''' <summary>
  ''' Overload for work inside an existing transaction. It always uses the default connection
  ''' string, because it forwards Nothing as the connection string name.
  ''' </summary>
  Public Shared Function pr_x_GetCommulativeAbnormalBalances(ByVal transaction As DbTransaction, _
                                                             ByRef return_value As Nullable(Of Int32), _
                                                             ByVal p_orgelementid As Nullable(Of Int32), _
                                                             ByVal p_userid As Nullable(Of Int32), _
                                                             ByVal p_fromdate As Nullable(Of Date), _
                                                             ByVal p_todate As Nullable(Of Date), _
                                                             ByVal p_createdon As Nullable(Of Date), _
                                                             ByRef [error] As String, _
                                                             ByVal debug As Nullable(Of Boolean) _
                                                             ) As DataSet
    ' The Nothing passed for connectionStringName fails the String.IsNullOrEmpty test in the full
    ' overload, which then uses ConfigManager.ConnectionStringName.
    Return pr_x_GetCommulativeAbnormalBalances(transaction, _
                                               return_value, _
                                               p_orgelementid, _
                                               p_userid, _
                                               p_fromdate, _
                                               p_todate, _
                                               p_createdon, _
                                               [error], _
                                               debug, _
                                               Nothing)
  End Function

  Public Shared Function pr_x_GetCommulativeAbnormalBalances(ByVal transaction As DbTransaction, _
                                                             ByRef return_value As Nullable(Of Int32), _
                                                             ByVal p_orgelementid As Nullable(Of Int32), _
                                                             ByVal p_userid As Nullable(Of Int32), _
                                                             ByVal p_fromdate As Nullable(Of Date), _
                                                             ByVal p_todate As Nullable(Of Date), _
                                                             ByVal p_createdon As Nullable(Of Date), _
                                                             ByRef [error] As String, _
                                                             ByVal debug As Nullable(Of Boolean), _
                                                             ByVal connectionStringName As String _
                                                             ) As DataSet
    Dim db As Database
    ' Both Nothing and an empty name select the configured default. Any other name is handed to
    ' DatabaseFactory as given, and DatabaseFactory looks it up among the configured connection
    ' strings.
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    ' The procedure is addressed by name as a stored-procedure command, so every parameter name
    ' added below has to match a parameter the procedure declares.
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetCommulativeAbnormalBalances")
    ' A ReturnValue parameter carries nothing into the procedure, so the return_value passed in
    ' does not affect the call. Its value is only meaningful when it is read back after execution.
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Each optional input follows the same rule. A Nullable that has a value is sent as that
    ' value, and an empty one is sent as DBNull.Value, which the procedure sees as SQL NULL. For
    ' example, p_orgelementid = 12 sends 12, while Nothing sends NULL.
    If p_orgelementid.HasValue Then
      db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      db.AddParameter(dbCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_userid.HasValue Then
      db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
    Else
      db.AddParameter(dbCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The dates are sent as DbType.DateTime with their time of day included. Nothing in this
    ' method truncates them, so a from-date of 10:30 is sent as 10:30 and not as midnight.
    If p_fromdate.HasValue Then
      db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
    Else
      db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_todate.HasValue Then
      db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
    Else
      db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_createdon.HasValue Then
      db.AddParameter(dbCommand, "@p_createdOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_createdon)
    Else
      db.AddParameter(dbCommand, "@p_createdOn", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error is InputOutput, so the caller's current [error] text goes into the procedure, and the
    ' procedure may replace it with its own message.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' An explicit Size lets the procedure return a message of up to 4000 characters whatever the
    ' length of the text passed in. Without it, the size would follow the input value, so a short
    ' or empty [error] could cut off or reject the returned text.
    dbCommand.Parameters("@error").Size = 4000

    ' When debug has no value it is sent as NULL rather than False, which leaves the handling of a
    ' missing flag to the procedure.
    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' The timeout is read from ConfigManager.CommandTimeOut on each call instead of using the
      ' provider default, so a single setting governs every wrapper in this file.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataset As DataSet
      ' With no transaction, ExecuteDataSet uses its own connection. With one, the command runs on
      ' the transaction's connection, so it sees the caller's uncommitted work and becomes part of
      ' it.
      If transaction Is Nothing Then
        dataset = db.ExecuteDataSet(dbCommand)
      Else
        dataset = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' Output values are read only after ExecuteDataSet has returned, because the provider fills
      ' them once all the results have been consumed. When a value comes back as DBNull, the ByRef
      ' argument keeps whatever the caller passed in.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If
      ' If the procedure leaves @error NULL, the caller's [error] is not touched. A caller that
      ' tests [error] after the call therefore sees its own earlier value in that case.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataset
    Catch ex As Exception
      Throw ex
    Finally
      ' The transaction's connection belongs to the caller and must stay open for further commands
      ' and for the commit or rollback, so it is closed only when no transaction was supplied. The
      ' Nothing and State checks stop the close from failing when the command never held an open
      ' connection.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
    End Try
  End Function


  ''' <summary>
  ''' Shortest overload: it runs outside any transaction on the default connection string, passing
  ''' Nothing for both.
  ''' </summary>
  Public Shared Function pr_x_GetDDCommission(ByRef return_value As Nullable(Of Int32), _
                                              ByVal p_accountheadid As Nullable(Of Int32), _
                                              ByVal p_ddamount As Nullable(Of Decimal), _
                                              ByRef p_outddcommission As Nullable(Of Decimal), _
                                              ByRef [error] As String, _
                                              ByVal debug As Nullable(Of Boolean) _
                                              ) As DataSet
    ' p_outddcommission is ByRef along the whole chain, so the commission that the full overload
    ' reads back reaches this caller.
    Return pr_x_GetDDCommission(Nothing, _
                                return_value, _
                                p_accountheadid, _
                                p_ddamount, _
                                p_outddcommission, _
                                [error], _
                                debug, _
                                Nothing)
  End Function

  ''' <summary>
  ''' Lets the caller choose the connection string by name while still running outside any
  ''' transaction.
  ''' </summary>
  Public Shared Function pr_x_GetDDCommission(ByRef return_value As Nullable(Of Int32), _
                                              ByVal p_accountheadid As Nullable(Of Int32), _
                                              ByVal p_ddamount As Nullable(Of Decimal), _
                                              ByRef p_outddcommission As Nullable(Of Decimal), _
                                              ByRef [error] As String, _
                                              ByVal debug As Nullable(Of Boolean), _
                                              ByVal connectionStringName As String _
                                              ) As DataSet
    Return pr_x_GetDDCommission(Nothing, _
                                return_value, _
                                p_accountheadid, _
                                p_ddamount, _
                                p_outddcommission, _
                                [error], _
                                debug, _
                                connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction on the default connection string. The transaction's
  ''' connection is left open afterwards.
  ''' </summary>
  Public Shared Function pr_x_GetDDCommission(ByVal transaction As DbTransaction, _
                                              ByRef return_value As Nullable(Of Int32), _
                                              ByVal p_accountheadid As Nullable(Of Int32), _
                                              ByVal p_ddamount As Nullable(Of Decimal), _
                                              ByRef p_outddcommission As Nullable(Of Decimal), _
                                              ByRef [error] As String, _
                                              ByVal debug As Nullable(Of Boolean) _
                                              ) As DataSet
    Return pr_x_GetDDCommission(transaction, _
                                return_value, _
                                p_accountheadid, _
                                p_ddamount, _
                                p_outddcommission, _
                                [error], _
                                debug, _
                                Nothing)
  End Function

  Public Shared Function pr_x_GetDDCommission(ByVal transaction As DbTransaction, _
                                              ByRef return_value As Nullable(Of Int32), _
                                              ByVal p_accountheadid As Nullable(Of Int32), _
                                              ByVal p_ddamount As Nullable(Of Decimal), _
                                              ByRef p_outddcommission As Nullable(Of Decimal), _
                                              ByRef [error] As String, _
                                              ByVal debug As Nullable(Of Boolean), _
                                              ByVal connectionStringName As String _
                                              ) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDDCommission")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    If p_accountheadid.HasValue Then
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
    Else
      db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If p_ddamount.HasValue Then
      ' The amount is sent as DbType.Currency. An empty p_ddamount goes as NULL, like the other
      ' optional inputs.
      db.AddParameter(dbCommand, "@p_DDAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_ddamount)
    Else
      db.AddParameter(dbCommand, "@p_DDAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @p_OutDDCommission is InputOutput and, unlike the plain inputs, is added without the
    ' HasValue test, so the caller's value is passed as it stands. What matters to the caller is
    ' the value read back after execution.
    db.AddParameter(dbCommand, "@p_OutDDCommission", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outddcommission)

    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Gives the returned error text the same 4000-character capacity as the other wrappers in this
    ' file.
    dbCommand.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataset As DataSet
      If transaction Is Nothing Then
        dataset = db.ExecuteDataSet(dbCommand)
      Else
        ' Joining the caller's transaction means a later rollback by the caller also undoes
        ' anything the procedure changed.
        dataset = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' The outputs are read one after another, each only when it is not NULL. For example, if the
      ' procedure sets a commission of 25.50, p_outddcommission becomes 25.50, while a NULL keeps
      ' the caller's earlier value.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_OutDDCommission")) Then
        p_outddcommission = CType(db.GetParameterValue(dbCommand, "@p_OutDDCommission"), Nullable(Of Decimal))
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataset
    Catch ex As Exception
      Throw ex
    Finally
      ' Follows the same ownership rule as the other wrappers: a connection that belongs to a
      ' caller-supplied transaction stays open.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
    End Try
  End Function


  ''' <summary>
  ''' No transaction and the default connection string; both are passed as Nothing to the full
  ''' overload.
  ''' </summary>
  Public Shared Function pr_x_GetDDPOInstrumentNumbers(ByRef return_value As Nullable(Of Int32), _
                                                       ByVal isdd As Nullable(Of Boolean), _
                                                       ByVal ddponumber As Nullable(Of Int32), _
                                                       ByVal isprinted As Nullable(Of Boolean), _
                                                       ByVal accountid As Nullable(Of Int32), _
                                                       ByVal userid As Nullable(Of Int32), _
                                                       ByRef [error] As String, _
                                                       ByVal debug As Nullable(Of Boolean) _
                                                       ) As DataSet
    Return pr_x_GetDDPOInstrumentNumbers(Nothing, _
                                         return_value, _
                                         isdd, _
                                         ddponumber, _
                                         isprinted, _
                                         accountid, _
                                         userid, _
                                         [error], _
                                         debug, _
                                         Nothing)
  End Function

  ''' <summary>
  ''' Uses the named connection string without a transaction.
  ''' </summary>
  Public Shared Function pr_x_GetDDPOInstrumentNumbers(ByRef return_value As Nullable(Of Int32), _
                                                       ByVal isdd As Nullable(Of Boolean), _
                                                       ByVal ddponumber As Nullable(Of Int32), _
                                                       ByVal isprinted As Nullable(Of Boolean), _
                                                       ByVal accountid As Nullable(Of Int32), _
                                                       ByVal userid As Nullable(Of Int32), _
                                                       ByRef [error] As String, _
                                                       ByVal debug As Nullable(Of Boolean), _
                                                       ByVal connectionStringName As String _
                                                       ) As DataSet
    Return pr_x_GetDDPOInstrumentNumbers(Nothing, _
                                         return_value, _
                                         isdd, _
                                         ddponumber, _
                                         isprinted, _
                                         accountid, _
                                         userid, _
                                         [error], _
                                         debug, _
                                         connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction on the default connection string.
  ''' </summary>
  Public Shared Function pr_x_GetDDPOInstrumentNumbers(ByVal transaction As DbTransaction, _
                                                       ByRef return_value As Nullable(Of Int32), _
                                                       ByVal isdd As Nullable(Of Boolean), _
                                                       ByVal ddponumber As Nullable(Of Int32), _
                                                       ByVal isprinted As Nullable(Of Boolean), _
                                                       ByVal accountid As Nullable(Of Int32), _
                                                       ByVal userid As Nullable(Of Int32), _
                                                       ByRef [error] As String, _
                                                       ByVal debug As Nullable(Of Boolean) _
                                                       ) As DataSet
    Return pr_x_GetDDPOInstrumentNumbers(transaction, _
                                         return_value, _
                                         isdd, _
                                         ddponumber, _
                                         isprinted, _
                                         accountid, _
                                         userid, _
                                         [error], _
                                         debug, _
                                         Nothing)
  End Function

  Public Shared Function pr_x_GetDDPOInstrumentNumbers(ByVal transaction As DbTransaction, _
                                                       ByRef return_value As Nullable(Of Int32), _
                                                       ByVal isdd As Nullable(Of Boolean), _
                                                       ByVal ddponumber As Nullable(Of Int32), _
                                                       ByVal isprinted As Nullable(Of Boolean), _
                                                       ByVal accountid As Nullable(Of Int32), _
                                                       ByVal userid As Nullable(Of Int32), _
                                                       ByRef [error] As String, _
                                                       ByVal debug As Nullable(Of Boolean), _
                                                       ByVal connectionStringName As String _
                                                       ) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDDPOInstrumentNumbers")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    ' Each Boolean and integer input becomes NULL when its Nullable is empty, which lets the
    ' procedure tell "not given" apart from False or 0. For example, isprinted = Nothing sends
    ' NULL, while isprinted = False sends a false bit.
    If isdd.HasValue Then
      db.AddParameter(dbCommand, "@IsDD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isdd)
    Else
      db.AddParameter(dbCommand, "@IsDD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' This procedure takes @DDPONumber in second place, whereas pr_x_GetDDPONumbers takes
    ' @DDToNumber there. The two wrappers look alike but their parameter lists are not
    ' interchangeable.
    If ddponumber.HasValue Then
      db.AddParameter(dbCommand, "@DDPONumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ddponumber)
    Else
      db.AddParameter(dbCommand, "@DDPONumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If isprinted.HasValue Then
      db.AddParameter(dbCommand, "@IsPrinted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isprinted)
    Else
      db.AddParameter(dbCommand, "@IsPrinted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If accountid.HasValue Then
      db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
    Else
      db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If userid.HasValue Then
      db.AddParameter(dbCommand, "@UserID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
    Else
      db.AddParameter(dbCommand, "@UserID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' @error is sent as InputOutput in the same way as in the other wrappers, so the caller's text
    ' goes in and may be replaced.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      ' Uses the same configured timeout as the other wrappers.
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataset As DataSet
      If transaction Is Nothing Then
        dataset = db.ExecuteDataSet(dbCommand)
      Else
        dataset = db.ExecuteDataSet(dbCommand, transaction)
      End If
      ' The return value is read only after the DataSet has been filled, and it is copied only
      ' when it is not DBNull.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataset
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only on the path without a transaction, for the same reason as in
      ' the other wrappers.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
    End Try
  End Function


  ''' <summary>
  ''' No transaction and the default connection string.
  ''' </summary>
  Public Shared Function pr_x_GetDDPONumbers(ByRef return_value As Nullable(Of Int32), _
                                             ByVal isdd As Nullable(Of Boolean), _
                                             ByVal ddtonumber As Nullable(Of Int32), _
                                             ByVal isprinted As Nullable(Of Boolean), _
                                             ByVal accountid As Nullable(Of Int32), _
                                             ByVal userid As Nullable(Of Int32), _
                                             ByRef [error] As String, _
                                             ByVal debug As Nullable(Of Boolean) _
                                             ) As DataSet
    Return pr_x_GetDDPONumbers(Nothing, _
                               return_value, _
                               isdd, _
                               ddtonumber, _
                               isprinted, _
                               accountid, _
                               userid, _
                               [error], _
                               debug, _
                               Nothing)
  End Function

  ''' <summary>
  ''' Uses the named connection string without a transaction.
  ''' </summary>
  Public Shared Function pr_x_GetDDPONumbers(ByRef return_value As Nullable(Of Int32), _
                                             ByVal isdd As Nullable(Of Boolean), _
                                             ByVal ddtonumber As Nullable(Of Int32), _
                                             ByVal isprinted As Nullable(Of Boolean), _
                                             ByVal accountid As Nullable(Of Int32), _
                                             ByVal userid As Nullable(Of Int32), _
                                             ByRef [error] As String, _
                                             ByVal debug As Nullable(Of Boolean), _
                                             ByVal connectionStringName As String _
                                             ) As DataSet
    Return pr_x_GetDDPONumbers(Nothing, _
                               return_value, _
                               isdd, _
                               ddtonumber, _
                               isprinted, _
                               accountid, _
                               userid, _
                               [error], _
                               debug, _
                               connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction on the default connection string.
  ''' </summary>
  Public Shared Function pr_x_GetDDPONumbers(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal isdd As Nullable(Of Boolean), _
                                             ByVal ddtonumber As Nullable(Of Int32), _
                                             ByVal isprinted As Nullable(Of Boolean), _
                                             ByVal accountid As Nullable(Of Int32), _
                                             ByVal userid As Nullable(Of Int32), _
                                             ByRef [error] As String, _
                                             ByVal debug As Nullable(Of Boolean) _
                                             ) As DataSet
    Return pr_x_GetDDPONumbers(transaction, _
                               return_value, _
                               isdd, _
                               ddtonumber, _
                               isprinted, _
                               accountid, _
                               userid, _
                               [error], _
                               debug, _
                               Nothing)
  End Function

  Public Shared Function pr_x_GetDDPONumbers(ByVal transaction As DbTransaction, _
                                             ByRef return_value As Nullable(Of Int32), _
                                             ByVal isdd As Nullable(Of Boolean), _
                                             ByVal ddtonumber As Nullable(Of Int32), _
                                             ByVal isprinted As Nullable(Of Boolean), _
                                             ByVal accountid As Nullable(Of Int32), _
                                             ByVal userid As Nullable(Of Int32), _
                                             ByRef [error] As String, _
                                             ByVal debug As Nullable(Of Boolean), _
                                             ByVal connectionStringName As String _
                                             ) As DataSet
    Dim db As Database
    If String.IsNullOrEmpty(connectionStringName) Then
      db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      db = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_GetDDPONumbers")
    db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

    If isdd.HasValue Then
      db.AddParameter(dbCommand, "@IsDD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isdd)
    Else
      db.AddParameter(dbCommand, "@IsDD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' ddtonumber is sent as @DDToNumber, and an empty value is sent as NULL.
    If ddtonumber.HasValue Then
      db.AddParameter(dbCommand, "@DDToNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, ddtonumber)
    Else
      db.AddParameter(dbCommand, "@DDToNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If isprinted.HasValue Then
      db.AddParameter(dbCommand, "@IsPrinted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isprinted)
    Else
      db.AddParameter(dbCommand, "@IsPrinted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If accountid.HasValue Then
      db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
    Else
      db.AddParameter(dbCommand, "@AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    If userid.HasValue Then
      db.AddParameter(dbCommand, "@UserID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
    Else
      db.AddParameter(dbCommand, "@UserID", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    ' The caller's [error] text goes in, and whatever the procedure leaves in @error is copied
    ' back after execution.
    db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    dbCommand.Parameters("@error").Size = 4000

    If debug.HasValue Then
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
    End If

    Try
      dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
      Dim dataset As DataSet
      ' Without a transaction the command uses its own connection; with one, it shares the
      ' caller's connection and its uncommitted state.
      If transaction Is Nothing Then
        dataset = db.ExecuteDataSet(dbCommand)
      Else
        dataset = db.ExecuteDataSet(dbCommand, transaction)
      End If
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
        return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
      End If
      ' A NULL @error leaves the caller's [error] unchanged.
      If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
        [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
      End If
      Return dataset
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when this call owns it, meaning no transaction was supplied.
      If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then dbCommand.Connection.Close()
    End Try
  End Function


  ''' <summary>
  ''' No transaction and the default connection string. p_out_maturityamount is ByRef, so the amount
  ''' the full overload reads back reaches the caller.
  ''' </summary>
  Public Shared Function pr_x_GetDailyDepositMaturity(ByRef return_value As Nullable(Of Int32), _
                                                      ByVal p_installmentamount As Nullable(Of Decimal), _
                                                      ByVal p_depositdate As Nullable(Of Date), _
                                                      ByVal p_period As Nullable(Of Int32), _
                                                      ByVal p_depositunit As Nullable(Of Int32), _
                                                      ByVal p_interestrate As Nullable(Of Decimal), _
                                                      ByRef p_out_maturityamount As Nullable(Of Decimal), _
                                                      ByRef [error] As String, _
                                                      ByVal debug As Nullable(Of Boolean) _
                                                      ) As DataSet
    Return pr_x_GetDailyDepositMaturity(Nothing, _
                                        return_value, _
                                        p_installmentamount, _
                                        p_depositdate, _
                                        p_period, _
                                        p_depositunit, _
                                        p_interestrate, _
                                        p_out_maturityamount, _
                                        [error], _
                                        debug, _
                                        Nothing)
  End Function

  ''' <summary>
  ''' Uses the named connection string without a transaction. The procedure arguments pass through
  ''' in the same order, with Nothing inserted first for the transaction.
  ''' </summary>
  Public Shared Function pr_x_GetDailyDepositMaturity(ByRef return_value As Nullable(Of Int32), _
                                                      ByVal p_installmentamount As Nullable(Of Decimal), _
                                                      ByVal p_depositdate As Nullable(Of Date), _
                                                      ByVal p_period As Nullable(Of Int32), _
                                                      ByVal p_depositunit As Nullable(Of Int32), _
                                                      ByVal p_interestrate As Nullable(Of Decimal), _
                                                      ByRef p_out_maturityamount As Nullable(Of Decimal), _
                                                      ByRef [error] As String, _
                                                      ByVal debug As Nullable(Of Boolean), _
                                                      ByVal connectionStringName As String _
                                                      ) As DataSet
    Return pr_x_GetDailyDepositMaturity(Nothing, _
                                        return_value, _
                                        p_installmentamount, _
                                        p_depositdate, _
                                        p_period, _
                                        p_depositunit, _
                                        p_interestrate, _
                                        p_out_maturityamount, _
                                        [error], _
                                        debug, _
                                        connectionStringName)
  End Function

  ''' <summary>
  ''' Runs inside the caller's transaction on the default connection string, which is forwarded as
  ''' Nothing.
  ''' </summary>
  Public Shared Function pr_x_GetDailyDepositMaturity(ByVal transaction As DbTransaction, _
                                                      ByRef return_value As Nullable(Of Int32), _
                                                      ByVal p_installmentamount As Nullable(Of Decimal), _
                                                      ByVal p_depositdate As Nullable(Of Date), _
                                                      ByVal p_period As Nullable(Of Int32), _
                                                      ByVal p_depositunit As Nullable(Of Int32), _
                                                      ByVal p_interestrate As Nullable(Of Decimal), _
                                                      ByRef p_out_maturityamount As Nullable(Of Decimal), _
                                                      ByRef [error] As String, _
                                                      ByVal debug As Nullable(Of Boolean) _
                                                      ) As DataSet
    ' Forwarding is positional, so the argument order must match the full overload exactly:
    ' installment amount, deposit date, period, deposit unit and interest rate, followed by the
    ' maturity amount output, [error] and debug.
    Return pr_x_GetDailyDepositMaturity(transaction, _
                                        return_value, _
                                        p_installmentamount, _
                                        p_depositdate, _
                                        p_period, _
                                        p_depositunit, _
                                        p_interestrate, _
                                        p_out_maturityamount, _
                                        [error], _
                                        debug, _
                                        Nothing)
  End Function



End Class
