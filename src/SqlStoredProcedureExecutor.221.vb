#Region "Imports"

Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_GetCalculatedFDInterest"
''' <summary>
''' Executes the pr_x_GetCalculatedFDInterest stored procedure:<br/>	procedure pr_x_GetCalculatedFDInterest
''' 		@p_accountHeadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_fromDate	    --Date
'''	,@p_ToDate	--Date
'''		,@p_DepositSchemeId --Int
'''		,@p_IsShowPosted      --Bit and default will be 3 i.e all
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_accountHeadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_fromdate">Objects passed as this value will be used for the stored procedure parameter <c>@p_fromDate</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_ToDate</c></param>
''' <param name="p_depositschemeid">Objects passed as this value will be used for the stored procedure parameter <c>@p_DepositSchemeId</c></param>
''' <param name="p_isshowposted">Objects passed as this value will be used for the stored procedure parameter <c>@p_IsShowPosted</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedFDInterest(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_fromdate As System.Nullable(Of System.DateTime) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByVal p_depositschemeid As System.Nullable(Of Integer) _
   ,ByVal p_isshowposted As System.Nullable(Of Boolean) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' This overload passes Nothing for connectionStringName, so it runs against the default
  ' connection name from ConfigManager.
  Return pr_x_GetCalculatedFDInterest(transaction, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, p_depositschemeid, p_isshowposted, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedFDInterest stored procedure:<br/>	procedure pr_x_GetCalculatedFDInterest
''' 		@p_accountHeadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_fromDate	    --Date
'''	,@p_ToDate	--Date
'''		,@p_DepositSchemeId --Int
'''		,@p_IsShowPosted      --Bit and default will be 3 i.e all
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_accountHeadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_fromdate">Objects passed as this value will be used for the stored procedure parameter <c>@p_fromDate</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_ToDate</c></param>
''' <param name="p_depositschemeid">Objects passed as this value will be used for the stored procedure parameter <c>@p_DepositSchemeId</c></param>
''' <param name="p_isshowposted">Objects passed as this value will be used for the stored procedure parameter <c>@p_IsShowPosted</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedFDInterest(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_fromdate As System.Nullable(Of System.DateTime) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByVal p_depositschemeid As System.Nullable(Of Integer) _
   ,ByVal p_isshowposted As System.Nullable(Of Boolean) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' Create the Database object through Database Factory.
  Dim db As Database

  ' Null or empty falls back to the connection string name held in ConfigManager. Any other
  ' value must name a connection string that the factory can resolve.
  If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
  Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
  End If

  ' Create Command object
  Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetCalculatedFDInterest")

  ' The ReturnValue direction ignores whatever return_value holds on entry. Only the integer
  ' from the procedure's RETURN statement is read back into it after the call.
  db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  If p_accountheadid.HasValue Then
    db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
  Else
    ' An empty Nullable is sent as an explicit DBNull rather than left out. SQL Server therefore
    ' receives NULL, and any default the procedure declares for this parameter is not used. The
    ' same rule holds for every optional input in this file.
    db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_accountid.HasValue Then
    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
  Else
    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_fromdate.HasValue Then
    ' The value is sent as DbType.DateTime, so any time of day on p_fromdate is passed to the
    ' server as well as the date.
    db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
  Else
    db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_todate.HasValue Then
    db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
  Else
    db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_depositschemeid.HasValue Then
    db.AddParameter(cmd, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_depositschemeid)
  Else
    db.AddParameter(cmd, "@p_DepositSchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' A Boolean can carry only true, false or NULL to @p_IsShowPosted.
  If p_isshowposted.HasValue Then
    db.AddParameter(cmd, "@p_IsShowPosted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isshowposted)
  Else
    db.AddParameter(cmd, "@p_IsShowPosted", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' @error is InputOutput, so the caller's current string is sent to the procedure as its
  ' starting value. DbType.AnsiString matches the varchar type in the procedure header.
  db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
  ' The size must match varchar(4000). Without an explicit size, the provider sizes a
  ' variable-length output from the value sent in, and it can reject or cut short the message
  ' the procedure writes back.
  cmd.Parameters("@error").Size = 4000

  If debug.HasValue Then
    ' The value is sent as NULL when debug is empty, in the same way as the inputs above.
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If


  Try

    ' Every call takes its timeout from configuration. A long interest calculation that runs
    ' past it fails with an exception, and no outputs are read.
    cmd.CommandTimeout = ConfigManager.CommandTimeOut
    Dim retVal As System.Data.DataSet

    ' Without a transaction, the Enterprise Library opens a connection just for this call. With
    ' one, the command runs on the transaction's connection and inside its scope, so it sees the
    ' caller's uncommitted changes.
    If transaction Is Nothing Then
      retVal = db.ExecuteDataSet(cmd)
    Else
      retVal = db.ExecuteDataSet(cmd, transaction)
    End If

    ' Output and return values are read only after ExecuteDataSet has filled every result set,
    ' because SQL Server sends them after the rows. A NULL return leaves return_value as the
    ' caller passed it.
    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
      return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
    End If

    ' If the procedure leaves @error as NULL, [error] keeps the value the caller passed in and
    ' is not cleared. Callers must reset it before each call to tell a new message from an old
    ' one.
    If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
      [error] = CType(db.GetParameterValue(cmd, "@error"), String)
    End If

    ' The DataSet is disconnected once filled, so closing the connection in Finally, which runs
    ' before the value reaches the caller, does not empty it.
    Return retVal

  Catch ex As Exception
    ' Any failure reaches the caller. When that happens, return_value and [error] are not
    ' updated and still hold the values passed in.
    Throw ex
  Finally
    ' The connection is closed only when no transaction was given. A transaction's connection
    ' belongs to the caller and must stay open until it is committed or rolled back, and closing
    ' it would end that work.
    If (transaction Is Nothing) Then
      If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
        cmd.Connection.Close()
      End If
    End If
  End Try
End Function
#End Region

#Region "pr_x_GetCalculatedInterest"
''' <summary>
''' Executes the pr_x_GetCalculatedInterest stored procedure:<br/>	procedure pr_x_GetCalculatedInterest 
''' 		@p_AccountheadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_fromdate	    --Date
'''		,@p_toDate 	    --Date			
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null 
''' 
''' </summary>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountheadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_fromdate">Objects passed as this value will be used for the stored procedure parameter <c>@p_fromdate</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_toDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedInterest(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_fromdate As System.Nullable(Of System.DateTime) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' With no transaction, the procedure runs on its own connection and commits or fails by
  ' itself. Nothing for the connection name selects the configured default.
  Return pr_x_GetCalculatedInterest(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedInterest stored procedure:<br/>	procedure pr_x_GetCalculatedInterest 
''' 		@p_AccountheadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_fromdate	    --Date
'''		,@p_toDate 	    --Date			
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null 
''' 
''' </summary>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountheadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_fromdate">Objects passed as this value will be used for the stored procedure parameter <c>@p_fromdate</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_toDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedInterest(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_fromdate As System.Nullable(Of System.DateTime) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' This overload uses the named connection string but no transaction. The connection is closed
  ' when the call ends.
  Return pr_x_GetCalculatedInterest(Nothing, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, connectionStringName)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedInterest stored procedure:<br/>	procedure pr_x_GetCalculatedInterest 
''' 		@p_AccountheadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_fromdate	    --Date
'''		,@p_toDate 	    --Date			
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null 
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountheadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_fromdate">Objects passed as this value will be used for the stored procedure parameter <c>@p_fromdate</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_toDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedInterest(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_fromdate As System.Nullable(Of System.DateTime) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' This overload runs inside the caller's transaction on the default connection name. The
  ' caller still owns the connection and must commit or roll back.
  Return pr_x_GetCalculatedInterest(transaction, return_value, p_accountheadid, p_accountid, p_fromdate, p_todate, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedInterest stored procedure:<br/>	procedure pr_x_GetCalculatedInterest 
''' 		@p_AccountheadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_fromdate	    --Date
'''		,@p_toDate 	    --Date			
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null 
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountheadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_fromdate">Objects passed as this value will be used for the stored procedure parameter <c>@p_fromdate</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_toDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedInterest(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_fromdate As System.Nullable(Of System.DateTime) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' Create the Database object through Database Factory.
  Dim db As Database
  If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
  Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
  End If
  ' Create Command object
  Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetCalculatedInterest")
  ' As in the FD call, the value passed for the return parameter is ignored and is replaced only
  ' when the procedure returns a non-NULL value.
  db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  If p_accountheadid.HasValue Then
    db.AddParameter(cmd, "@p_AccountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
  Else
    ' NULL is sent explicitly here too, so procedure defaults for @p_AccountheadId are bypassed.
    db.AddParameter(cmd, "@p_AccountheadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_accountid.HasValue Then
    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
  Else
    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_fromdate.HasValue Then
    db.AddParameter(cmd, "@p_fromdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
  Else
    db.AddParameter(cmd, "@p_fromdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_todate.HasValue Then
    db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
  Else
    db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' The caller's error text goes in and the procedure's text comes back, with room for up to
  ' 4000 characters.
  db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
  cmd.Parameters("@error").Size = 4000

  If debug.HasValue Then
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If


  Try

    cmd.CommandTimeout = ConfigManager.CommandTimeOut
    Dim retVal As System.Data.DataSet

    If transaction Is Nothing Then
      retVal = db.ExecuteDataSet(cmd)
    Else
      retVal = db.ExecuteDataSet(cmd, transaction)
    End If

    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
      return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
    End If

    ' A NULL @error leaves the caller's previous text in place.
    If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
      [error] = CType(db.GetParameterValue(cmd, "@error"), String)
    End If

    Return retVal

  Catch ex As Exception
    Throw ex
  Finally
    ' Only a connection this method opened for itself is closed. A transaction's connection is
    ' left as it was.
    If (transaction Is Nothing) Then
      If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
        cmd.Connection.Close()
      End If
    End If
  End Try
End Function
#End Region

#Region "pr_x_GetCalculatedRdInterest"
''' <summary>
''' Executes the pr_x_GetCalculatedRdInterest stored procedure:<br/>	procedure pr_x_GetCalculatedRdInterest
''' 		@p_accountHeadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_ToDate 	--Date
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_accountHeadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_ToDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedRdInterest(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' The RD overloads take a to-date only, with no from-date. This one has no transaction and
  ' uses the default connection name.
  Return pr_x_GetCalculatedRdInterest(Nothing, return_value, p_accountheadid, p_accountid, p_todate, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedRdInterest stored procedure:<br/>	procedure pr_x_GetCalculatedRdInterest
''' 		@p_accountHeadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_ToDate 	--Date
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_accountHeadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_ToDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedRdInterest(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' The named connection is used and no transaction. Each call opens and closes its own
  ' connection.
  Return pr_x_GetCalculatedRdInterest( Nothing, return_value, p_accountheadid, p_accountid, p_todate, [error], debug, connectionStringName)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedRdInterest stored procedure:<br/>	procedure pr_x_GetCalculatedRdInterest
''' 		@p_accountHeadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_ToDate 	--Date
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_accountHeadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_ToDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedRdInterest(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' This overload joins the caller's transaction and uses the default connection name.
  Return pr_x_GetCalculatedRdInterest(transaction, return_value, p_accountheadid, p_accountid, p_todate, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCalculatedRdInterest stored procedure:<br/>	procedure pr_x_GetCalculatedRdInterest
''' 		@p_accountHeadId  --int
'''		,@p_AccountId 	--Int
'''		,@p_ToDate 	--Date
'''		,@error varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_accountheadid">Objects passed as this value will be used for the stored procedure parameter <c>@p_accountHeadId</c></param>
''' <param name="p_accountid">Objects passed as this value will be used for the stored procedure parameter <c>@p_AccountId</c></param>
''' <param name="p_todate">Objects passed as this value will be used for the stored procedure parameter <c>@p_ToDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCalculatedRdInterest(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_accountheadid As System.Nullable(Of Integer) _
   ,ByVal p_accountid As System.Nullable(Of Integer) _
   ,ByVal p_todate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' Create the Database object through Database Factory.
  Dim db As Database
  If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
  Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
  End If
  ' Create Command object
  Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetCalculatedRdInterest")
  ' The return value is filled only after execution, and only when it is not NULL.
  db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  If p_accountheadid.HasValue Then
    db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
  Else
    db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_accountid.HasValue Then
    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
  Else
    db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_todate.HasValue Then
    db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
  Else
    db.AddParameter(cmd, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' The output must keep its 4000-character size to hold the procedure's full error message.
  db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
  cmd.Parameters("@error").Size = 4000

  If debug.HasValue Then
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
    db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If


  Try

    cmd.CommandTimeout = ConfigManager.CommandTimeOut
    Dim retVal As System.Data.DataSet

    If transaction Is Nothing Then
      retVal = db.ExecuteDataSet(cmd)
    Else
      retVal = db.ExecuteDataSet(cmd, transaction)
    End If

    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
      return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
    End If

    ' The caller's [error] is overwritten only when the procedure sets @error to a value.
    If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
      [error] = CType(db.GetParameterValue(cmd, "@error"), String)
    End If

    Return retVal

  Catch ex As Exception
    Throw ex
  Finally
    ' With a transaction, the connection is left open for the caller.
    If (transaction Is Nothing) Then
      If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
        cmd.Connection.Close()
      End If
    End If
  End Try
End Function
#End Region

#Region "pr_x_GetCashTransactionDetail"
''' <summary>
''' Executes the pr_x_GetCashTransactionDetail stored procedure:<br/>	Procedure pr_x_GetCashTransactionDetail
'''		@p_transactionId int
'''		,@p_transactionDate Date
''',@Error varchar(4000) output
''' 		,@Debug bit=null
''' 
''' </summary>
''' <param name="p_transactionid">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionId</c></param>
''' <param name="p_transactiondate">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@Error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCashTransactionDetail(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_transactionid As System.Nullable(Of Integer) _
   ,ByVal p_transactiondate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' This is the simplest form: no transaction, and the default connection name.
  Return pr_x_GetCashTransactionDetail(  Nothing, return_value, p_transactionid, p_transactiondate, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCashTransactionDetail stored procedure:<br/>	Procedure pr_x_GetCashTransactionDetail
'''		@p_transactionId int
'''		,@p_transactionDate Date
''',@Error varchar(4000) output
''' 		,@Debug bit=null
''' 
''' </summary>
''' <param name="p_transactionid">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionId</c></param>
''' <param name="p_transactiondate">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@Error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCashTransactionDetail(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_transactionid As System.Nullable(Of Integer) _
   ,ByVal p_transactiondate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' The named connection is used and no transaction.
  Return pr_x_GetCashTransactionDetail(  Nothing, return_value, p_transactionid, p_transactiondate, [error], debug, connectionStringName)
End Function

''' <summary>
''' Executes the pr_x_GetCashTransactionDetail stored procedure:<br/>	Procedure pr_x_GetCashTransactionDetail
'''		@p_transactionId int
'''		,@p_transactionDate Date
''',@Error varchar(4000) output
''' 		,@Debug bit=null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_transactionid">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionId</c></param>
''' <param name="p_transactiondate">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@Error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCashTransactionDetail(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_transactionid As System.Nullable(Of Integer) _
   ,ByVal p_transactiondate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' This overload runs inside the caller's transaction on the default connection name.
  Return pr_x_GetCashTransactionDetail( transaction, return_value, p_transactionid, p_transactiondate, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetCashTransactionDetail stored procedure:<br/>	Procedure pr_x_GetCashTransactionDetail
''' 	@p_transactionId int
'''	,@p_transactionDate Date
''',@Error varchar(4000) output
''' 	,@Debug bit=null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="p_transactionid">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionId</c></param>
''' <param name="p_transactiondate">Objects passed as this value will be used for the stored procedure parameter <c>@p_transactionDate</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@Error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetCashTransactionDetail(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal p_transactionid As System.Nullable(Of Integer) _
   ,ByVal p_transactiondate As System.Nullable(Of System.DateTime) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' Create the Database object through Database Factory.
  Dim db As Database
  If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
  Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
  End If
  ' Create Command object
  Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetCashTransactionDetail")
  db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  If p_transactionid.HasValue Then
    db.AddParameter(cmd, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactionid)
  Else
    db.AddParameter(cmd, "@p_transactionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  If p_transactiondate.HasValue Then
    db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
  Else
    db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' This procedure spells its output parameter @Error with a capital E. The same spelling is
  ' used when reading it back below.
  db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
  ' The size matches the varchar(4000) declared for @Error.
  cmd.Parameters("@Error").Size = 4000

  If debug.HasValue Then
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If


  Try

    cmd.CommandTimeout = ConfigManager.CommandTimeOut
    Dim retVal As System.Data.DataSet

    If transaction Is Nothing Then
      retVal = db.ExecuteDataSet(cmd)
    Else
      retVal = db.ExecuteDataSet(cmd, transaction)
    End If

    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
      return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
    End If

    ' A NULL @Error leaves the caller's value in place.
    If Not IsDBNull(db.GetParameterValue(cmd, "@Error")) Then
      [error] = CType(db.GetParameterValue(cmd, "@Error"), String)
    End If

    Return retVal

  Catch ex As Exception
    Throw ex
  Finally
    ' The connection is closed only when this call opened it for itself.
    If (transaction Is Nothing) Then
      If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
        cmd.Connection.Close()
      End If
    End If
  End Try
End Function
#End Region

#Region "pr_x_GetChargeForAverageMinimumBalance"
''' <summary>
''' Executes the pr_x_GetChargeForAverageMinimumBalance stored procedure:<br/>	procedure pr_x_GetChargeForAverageMinimumBalance
''' 		@ChargeForAverageMinimumBalanceHistoryId	int
'''		,@error	varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="chargeforaverageminimumbalancehistoryid">Objects passed as this value will be used for the stored procedure parameter <c>@ChargeForAverageMinimumBalanceHistoryId</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalance(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal chargeforaverageminimumbalancehistoryid As System.Nullable(Of Integer) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' The only input is the history id. This overload has no transaction and uses the default
  ' connection name.
  Return pr_x_GetChargeForAverageMinimumBalance(  Nothing, return_value, chargeforaverageminimumbalancehistoryid, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetChargeForAverageMinimumBalance stored procedure:<br/>	procedure pr_x_GetChargeForAverageMinimumBalance
''' 		@ChargeForAverageMinimumBalanceHistoryId	int
'''		,@error	varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="chargeforaverageminimumbalancehistoryid">Objects passed as this value will be used for the stored procedure parameter <c>@ChargeForAverageMinimumBalanceHistoryId</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalance(  _
    ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal chargeforaverageminimumbalancehistoryid As System.Nullable(Of Integer) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' The named connection is used and no transaction.
  Return pr_x_GetChargeForAverageMinimumBalance(  Nothing, return_value, chargeforaverageminimumbalancehistoryid, [error], debug, connectionStringName)
End Function

''' <summary>
''' Executes the pr_x_GetChargeForAverageMinimumBalance stored procedure:<br/>	procedure pr_x_GetChargeForAverageMinimumBalance
''' 		@ChargeForAverageMinimumBalanceHistoryId	int
'''		,@error	varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="chargeforaverageminimumbalancehistoryid">Objects passed as this value will be used for the stored procedure parameter <c>@ChargeForAverageMinimumBalanceHistoryId</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalance(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal chargeforaverageminimumbalancehistoryid As System.Nullable(Of Integer) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
    ) As System.Data.DataSet
  ' This overload runs inside the caller's transaction on the default connection name.
  Return pr_x_GetChargeForAverageMinimumBalance( transaction, return_value, chargeforaverageminimumbalancehistoryid, [error], debug, Nothing)
End Function

''' <summary>
''' Executes the pr_x_GetChargeForAverageMinimumBalance stored procedure:<br/>	procedure pr_x_GetChargeForAverageMinimumBalance
''' 		@ChargeForAverageMinimumBalanceHistoryId	int
'''		,@error	varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="transaction">Current Transaction</param>
''' <param name="chargeforaverageminimumbalancehistoryid">Objects passed as this value will be used for the stored procedure parameter <c>@ChargeForAverageMinimumBalanceHistoryId</c></param>
''' <param name="error">The value returned for the stored procedure output parameter <c>@error</c> after the stored procedure has executed. Callers must supply an existing object or value to be overwritten.</param>
''' <param name="debug">Objects passed as this value will be used for the stored procedure parameter <c>@Debug</c></param>
''' <returns>The DataSet returned by the stored procedure.</returns>
Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalance(  _
    transaction As System.Data.Common.DbTransaction _
    , ByRef return_value As System.Nullable(Of Integer) _
   ,ByVal chargeforaverageminimumbalancehistoryid As System.Nullable(Of Integer) _
   ,ByRef [error] As System.String _
   ,ByVal debug As System.Nullable(Of Boolean) _
   ,ByVal connectionStringName As String _
    ) As System.Data.DataSet
  ' Create the Database object through Database Factory.
  Dim db As Database
  If String.IsNullOrEmpty(connectionStringName) Then
    db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
  Else
    db = DatabaseFactory.CreateDatabase(connectionStringName)
  End If
  ' Create Command object
  Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_GetChargeForAverageMinimumBalance")
  db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

  If chargeforaverageminimumbalancehistoryid.HasValue Then
    ' An empty id is sent as NULL, never omitted.
    db.AddParameter(cmd, "@ChargeForAverageMinimumBalanceHistoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, chargeforaverageminimumbalancehistoryid)
  Else
    db.AddParameter(cmd, "@ChargeForAverageMinimumBalanceHistoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If

  ' The caller's error text is sent in, and the procedure may write up to 4000 characters back.
  db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
  cmd.Parameters("@error").Size = 4000

  If debug.HasValue Then
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
  Else
    db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
  End If


  Try

    cmd.CommandTimeout = ConfigManager.CommandTimeOut
    Dim retVal As System.Data.DataSet

    If transaction Is Nothing Then
      retVal = db.ExecuteDataSet(cmd)
    Else
      retVal = db.ExecuteDataSet(cmd, transaction)
    End If

    If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
      return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
    End If

    ' The caller's [error] keeps its value when the procedure returns NULL.
    If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
      [error] = CType(db.GetParameterValue(cmd, "@error"), String)
    End If

    Return retVal

  Catch ex As Exception
    Throw ex
  Finally
    ' A connection the caller's transaction is using is never closed here.
    If (transaction Is Nothing) Then
      If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
        cmd.Connection.Close()
      End If
    End If
  End Try
End Function
#End Region

#Region "pr_x_GetChargeForAverageMinimumBalanceHistory"
''' <summary>
''' Executes the pr_x_GetChargeForAverageMinimumBalanceHistory stored procedure:<br/>	procedure pr_x_GetChargeForAverageMinimumBalanceHistory
''' 
'''		@error	varchar(4000)  OUTPUT
''' 		,@Debug BIT = null
''' 
''' </summary>
''' <param name="return_query">RETURN_VALUE</param>
''' <param name="error">@error</param>
''' <param name="debug">@Debug</param>
Public Overloads Shared Function pr_x_GetChargeForAverageMinimumBalanceHistory(  _
   ByRef return_value As System.Nullable(Of Integer)  _
 , ByRef return_query As System.String     _
 ,ByRef [error] As System.String  _
 ,ByVal debug As System.Nullable(Of Boolean) _
  ) As System.Data.DataSet
  ' Nothing is passed for both the transaction and the connection string name. return_query and
  ' [error] are handed on by reference.
  Return pr_x_GetChargeForAverageMinimumBalanceHistory( _
      Nothing, return_value, return_query, [error], debug, Nothing)
End Function
#End Region

End Class
