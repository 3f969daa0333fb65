' Runs the stored procedures pr_g_AuthenticateCashier, pr_g_AuthenticateUser and
' pr_g_CarryForwardExtOpBal through the Enterprise Library Data block, and hands their result sets
' and output parameters back to the caller. Each procedure gets several shared overloads. The
' shorter ones fill in a Nothing transaction or a Nothing connection string name and forward to a
' longer one, which does the work. That worker picks a Database and builds a stored-procedure
' command whose parameters mirror the procedure's signature. It runs the command as a DataSet,
' inside the caller's transaction when one is given, and copies each non-NULL output value into
' the matching ByRef argument. Without a transaction it then closes any connection the command
' still holds open.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "Other Methods"

       Public Shared Function pr_g_AuthenticateCashier( _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_cashierid As Nullable(Of Int32), _
           ByVal p_password As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean)) As DataSet

           ' Forwards to the seven-argument worker. The Nothing transaction makes the worker run
           ' the command on its own connection and close it afterwards. The trailing Nothing
           ' connection name makes it use ConfigManager.ConnectionStringName.
           Return pr_g_AuthenticateCashier( _
               DirectCast(Nothing, System.Data.Common.DbTransaction), _
               return_value, _
               p_cashierid, _
               p_password, _
               [error], _
               debug, _
               Nothing)

       End Function 'pr_g_AuthenticateCashier

       ''' <summary>
       ''' Same as the default-connection form, but the caller can choose a connection string name.
       ''' Nothing or an empty string still falls back to the configured default inside the worker.
       ''' </summary>
       Public Shared Function pr_g_AuthenticateCashier( _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_cashierid As Nullable(Of Int32), _
           ByVal p_password As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

           ' Only the transaction is filled in here, as Nothing, so the worker owns the connection
           ' and closes it in its Finally block.
           Return pr_g_AuthenticateCashier( _
               DirectCast(Nothing, System.Data.Common.DbTransaction), _
               return_value, _
               p_cashierid, _
               p_password, _
               [error], _
               debug, _
               connectionStringName)

       End Function 'pr_g_AuthenticateCashier

       ''' <summary>
       ''' Use this form inside a caller's transaction. The command joins that transaction, and the
       ''' worker's Finally block leaves the connection open so the caller can still commit or roll
       ''' back.
       ''' </summary>
       Public Shared Function pr_g_AuthenticateCashier( _
           ByVal transaction As System.Data.Common.DbTransaction, _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_cashierid As Nullable(Of Int32), _
           ByVal p_password As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean)) As DataSet

           ' A Nothing connection name means the Database object is built from the default name.
           ' The command itself is still executed with the transaction passed in.
           Return pr_g_AuthenticateCashier( _
               transaction, _
               return_value, _
               p_cashierid, _
               p_password, _
               [error], _
               debug, _
               Nothing)

       End Function 'pr_g_AuthenticateCashier

       ''' <summary>
       ''' Every other pr_g_AuthenticateCashier overload ends in this worker. It returns whatever
       ''' the procedure selects. On return, return_value and [error] hold the values the procedure
       ''' sent back, or keep the caller's values where the database reported NULL.
       ''' </summary>
       Public Shared Function pr_g_AuthenticateCashier( _
           ByVal transaction As System.Data.Common.DbTransaction, _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_cashierid As Nullable(Of Int32), _
           ByVal p_password As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

           Dim db As Database
           ' String.IsNullOrEmpty treats Nothing and "" alike, so both select the configured
           ' default name. Any other value must name a connection DatabaseFactory can resolve, or
           ' CreateDatabase fails before a single parameter is built.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' The command is a stored-procedure call, so every parameter name added below must
           ' match a parameter of pr_g_AuthenticateCashier on the server.
           Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_g_AuthenticateCashier")
           ' A ReturnValue-direction parameter receives the integer from the procedure's RETURN
           ' statement. The value passed in here only fills the slot and is not sent as an
           ' argument.
           db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' A Nullable without a value is sent as DBNull.Value, so the procedure sees SQL NULL
           ' rather than a missing argument. The same pattern is used for every optional input
           ' below.
           If p_cashierid.HasValue Then
               db.AddParameter(dbCommand, "@p_CashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashierid)
           Else
               db.AddParameter(dbCommand, "@p_CashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' Only Nothing becomes DBNull here. An empty string is sent as an empty string, so ""
           ' and Nothing reach the procedure as different values.
           If p_password IsNot Nothing Then
               ' DbType.String is the Unicode (nvarchar) mapping, unlike the AnsiString used for
               ' @error, so password characters are not narrowed to a single-byte code page.
               db.AddParameter(dbCommand, "@p_password", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, p_password)
           Else
               db.AddParameter(dbCommand, "@p_password", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' The Size is set after AddParameter because this AddParameter overload takes no size.
           ' SqlClient sends at most 1000 characters, so a longer password would arrive truncated.
           dbCommand.Parameters("@p_password").Size = 1000
           ' @error is InputOutput, so the caller's current [error] text is sent in and whatever
           ' the procedure leaves in the parameter comes back. A variable-length output needs an
           ' explicit Size, and the next line caps it at 4000 characters.
           db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCommand.Parameters("@error").Size = 4000
           ' An unset debug flag is sent as NULL rather than False, leaving the choice of default
           ' to the procedure.
           If debug.HasValue Then
               db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           Try
               ' The timeout is read from ConfigManager on every call. A command that runs longer
               ' raises an exception, which skips the output copying and goes straight through
               ' Finally.
               dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
               Dim resultSet As DataSet
               ' With no transaction, the Database opens and manages its own connection. With one,
               ' the command is executed under the caller's transaction, so its effects commit or
               ' roll back together with the caller's other work.
               If transaction Is Nothing Then
                   resultSet = db.ExecuteDataSet(dbCommand)
               Else
                   resultSet = db.ExecuteDataSet(dbCommand, transaction)
               End If
               ' Output and return values are read only after ExecuteDataSet has filled the
               ' DataSet, because SqlClient delivers them once the result sets have been consumed.
               ' A DBNull leaves the ByRef argument exactly as the caller passed it.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
               End If
               ' If the procedure leaves @error NULL, [error] still holds the text the caller sent
               ' in, because the assignment is skipped. If it sets, say, a 30-character message,
               ' that exact text is copied back.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
               End If
               ' The DataSet holds one DataTable for each result set the procedure selected. It
               ' has no tables when the procedure selects nothing.
               Return resultSet
           Catch e As Exception
               Throw e
           Finally
               ' Closes only a connection this call owns. With a transaction present, the
               ' connection belongs to the caller and must stay open until they commit or roll
               ' back. The Nothing and State checks cover a command that never got a connection or
               ' whose connection is already closed.
               If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
               End If
           End Try

       End Function 'pr_g_AuthenticateCashier

       ''' <summary>
       ''' Default-connection, no-transaction form of the user login call. The five ByVal strings
       ''' are inputs. return_value, [error] and every p_out_ argument are ByRef, and each is
       ''' overwritten only when the procedure sends back a non-NULL value.
       ''' </summary>
       Public Shared Function pr_g_AuthenticateUser( _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_loginname As String, _
           ByVal p_password As String, _
           ByVal p_sessionid As String, _
           ByVal p_logininfo As String, _
           ByVal p_macaddress As String, _
           ByRef p_out_userid As Nullable(Of Int32), _
           ByRef p_out_level As Nullable(Of Int32), _
           ByRef p_out_status As Nullable(Of Int32), _
           ByRef p_out_employeeid As Nullable(Of Int32), _
           ByRef p_out_orgelementid As Nullable(Of Int32), _
           ByRef p_out_orgelementcode As String, _
           ByRef p_out_orgelementname As String, _
           ByRef p_out_orgelementtypeid As Nullable(Of Int32), _
           ByRef p_out_orgelementdepartmentid As Nullable(Of Int32), _
           ByRef p_out_currentsessionno As Nullable(Of Int32), _
           ByRef p_out_workingdateid As Nullable(Of Int32), _
           ByRef p_out_workingdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearid As Nullable(Of Int32), _
           ByRef p_out_financialyearstartdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearenddate As Nullable(Of DateTime), _
           ByRef p_out_financialyearname As String, _
           ByRef p_out_cashbookstartdate As Nullable(Of DateTime), _
           ByRef p_out_connectionstringname As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean)) As DataSet

           ' Passes every argument through unchanged and adds a Nothing transaction and a Nothing
           ' connection name. The worker therefore uses its own connection and the configured
           ' default.
           Return pr_g_AuthenticateUser( _
               DirectCast(Nothing, System.Data.Common.DbTransaction), _
               return_value, _
               p_loginname, _
               p_password, _
               p_sessionid, _
               p_logininfo, _
               p_macaddress, _
               p_out_userid, _
               p_out_level, _
               p_out_status, _
               p_out_employeeid, _
               p_out_orgelementid, _
               p_out_orgelementcode, _
               p_out_orgelementname, _
               p_out_orgelementtypeid, _
               p_out_orgelementdepartmentid, _
               p_out_currentsessionno, _
               p_out_workingdateid, _
               p_out_workingdate, _
               p_out_financialyearid, _
               p_out_financialyearstartdate, _
               p_out_financialyearenddate, _
               p_out_financialyearname, _
               p_out_cashbookstartdate, _
               p_out_connectionstringname, _
               [error], _
               debug, _
               Nothing)

       End Function 'pr_g_AuthenticateUser

       ''' <summary>
       ''' Same as the previous form with an explicit connection string name. Nothing or "" still
       ''' means the configured default.
       ''' </summary>
       Public Shared Function pr_g_AuthenticateUser( _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_loginname As String, _
           ByVal p_password As String, _
           ByVal p_sessionid As String, _
           ByVal p_logininfo As String, _
           ByVal p_macaddress As String, _
           ByRef p_out_userid As Nullable(Of Int32), _
           ByRef p_out_level As Nullable(Of Int32), _
           ByRef p_out_status As Nullable(Of Int32), _
           ByRef p_out_employeeid As Nullable(Of Int32), _
           ByRef p_out_orgelementid As Nullable(Of Int32), _
           ByRef p_out_orgelementcode As String, _
           ByRef p_out_orgelementname As String, _
           ByRef p_out_orgelementtypeid As Nullable(Of Int32), _
           ByRef p_out_orgelementdepartmentid As Nullable(Of Int32), _
           ByRef p_out_currentsessionno As Nullable(Of Int32), _
           ByRef p_out_workingdateid As Nullable(Of Int32), _
           ByRef p_out_workingdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearid As Nullable(Of Int32), _
           ByRef p_out_financialyearstartdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearenddate As Nullable(Of DateTime), _
           ByRef p_out_financialyearname As String, _
           ByRef p_out_cashbookstartdate As Nullable(Of DateTime), _
           ByRef p_out_connectionstringname As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

           ' The only value added here is the Nothing transaction, so the worker opens, uses and
           ' closes its own connection against the named database.
           Return pr_g_AuthenticateUser( _
               DirectCast(Nothing, System.Data.Common.DbTransaction), _
               return_value, _
               p_loginname, _
               p_password, _
               p_sessionid, _
               p_logininfo, _
               p_macaddress, _
               p_out_userid, _
               p_out_level, _
               p_out_status, _
               p_out_employeeid, _
               p_out_orgelementid, _
               p_out_orgelementcode, _
               p_out_orgelementname, _
               p_out_orgelementtypeid, _
               p_out_orgelementdepartmentid, _
               p_out_currentsessionno, _
               p_out_workingdateid, _
               p_out_workingdate, _
               p_out_financialyearid, _
               p_out_financialyearstartdate, _
               p_out_financialyearenddate, _
               p_out_financialyearname, _
               p_out_cashbookstartdate, _
               p_out_connectionstringname, _
               [error], _
               debug, _
               connectionStringName)

       End Function 'pr_g_AuthenticateUser

       ''' <summary>
       ''' Transaction-aware form with the default connection name. The command joins the caller's
       ''' transaction, and its connection is not closed afterwards.
       ''' </summary>
       Public Shared Function pr_g_AuthenticateUser( _
           ByVal transaction As System.Data.Common.DbTransaction, _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_loginname As String, _
           ByVal p_password As String, _
           ByVal p_sessionid As String, _
           ByVal p_logininfo As String, _
           ByVal p_macaddress As String, _
           ByRef p_out_userid As Nullable(Of Int32), _
           ByRef p_out_level As Nullable(Of Int32), _
           ByRef p_out_status As Nullable(Of Int32), _
           ByRef p_out_employeeid As Nullable(Of Int32), _
           ByRef p_out_orgelementid As Nullable(Of Int32), _
           ByRef p_out_orgelementcode As String, _
           ByRef p_out_orgelementname As String, _
           ByRef p_out_orgelementtypeid As Nullable(Of Int32), _
           ByRef p_out_orgelementdepartmentid As Nullable(Of Int32), _
           ByRef p_out_currentsessionno As Nullable(Of Int32), _
           ByRef p_out_workingdateid As Nullable(Of Int32), _
           ByRef p_out_workingdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearid As Nullable(Of Int32), _
           ByRef p_out_financialyearstartdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearenddate As Nullable(Of DateTime), _
           ByRef p_out_financialyearname As String, _
           ByRef p_out_cashbookstartdate As Nullable(Of DateTime), _
           ByRef p_out_connectionstringname As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean)) As DataSet

           ' Adds only a Nothing connection name, so the Database object comes from
           ' ConfigManager.ConnectionStringName while the command runs under the given
           ' transaction.
           Return pr_g_AuthenticateUser( _
               transaction, _
               return_value, _
               p_loginname, _
               p_password, _
               p_sessionid, _
               p_logininfo, _
               p_macaddress, _
               p_out_userid, _
               p_out_level, _
               p_out_status, _
               p_out_employeeid, _
               p_out_orgelementid, _
               p_out_orgelementcode, _
               p_out_orgelementname, _
               p_out_orgelementtypeid, _
               p_out_orgelementdepartmentid, _
               p_out_currentsessionno, _
               p_out_workingdateid, _
               p_out_workingdate, _
               p_out_financialyearid, _
               p_out_financialyearstartdate, _
               p_out_financialyearenddate, _
               p_out_financialyearname, _
               p_out_cashbookstartdate, _
               p_out_connectionstringname, _
               [error], _
               debug, _
               Nothing)

       End Function 'pr_g_AuthenticateUser

       Public Shared Function pr_g_AuthenticateUser( _
           ByVal transaction As System.Data.Common.DbTransaction, _
           ByRef return_value As Nullable(Of Int32), _
           ByVal p_loginname As String, _
           ByVal p_password As String, _
           ByVal p_sessionid As String, _
           ByVal p_logininfo As String, _
           ByVal p_macaddress As String, _
           ByRef p_out_userid As Nullable(Of Int32), _
           ByRef p_out_level As Nullable(Of Int32), _
           ByRef p_out_status As Nullable(Of Int32), _
           ByRef p_out_employeeid As Nullable(Of Int32), _
           ByRef p_out_orgelementid As Nullable(Of Int32), _
           ByRef p_out_orgelementcode As String, _
           ByRef p_out_orgelementname As String, _
           ByRef p_out_orgelementtypeid As Nullable(Of Int32), _
           ByRef p_out_orgelementdepartmentid As Nullable(Of Int32), _
           ByRef p_out_currentsessionno As Nullable(Of Int32), _
           ByRef p_out_workingdateid As Nullable(Of Int32), _
           ByRef p_out_workingdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearid As Nullable(Of Int32), _
           ByRef p_out_financialyearstartdate As Nullable(Of DateTime), _
           ByRef p_out_financialyearenddate As Nullable(Of DateTime), _
           ByRef p_out_financialyearname As String, _
           ByRef p_out_cashbookstartdate As Nullable(Of DateTime), _
           ByRef p_out_connectionstringname As String, _
           ByRef [error] As String, _
           ByVal debug As Nullable(Of Boolean), _
           ByVal connectionStringName As String) As DataSet

           Dim db As Database
           ' Nothing and "" both select ConfigManager.ConnectionStringName, exactly as in the
           ' cashier worker.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
           ' Every parameter name below must match a parameter of pr_g_AuthenticateUser, since the
           ' command calls the procedure directly.
           Dim dbCommand As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_g_AuthenticateUser")
           db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           If p_loginname IsNot Nothing Then
               ' Login name, session id, login info and MAC address go as AnsiString (varchar).
               ' Only the password, further down, goes as String (nvarchar).
               db.AddParameter(dbCommand, "@p_loginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_loginname)
           Else
               db.AddParameter(dbCommand, "@p_loginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' At most 20 characters of the login name are sent. A 25-character name, for example,
           ' reaches the procedure as its first 20 characters.
           dbCommand.Parameters("@p_loginName").Size = 20
           If p_password IsNot Nothing Then
               db.AddParameter(dbCommand, "@p_password", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, p_password)
           Else
               db.AddParameter(dbCommand, "@p_password", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' Same 1000-character cap on the password as in the cashier worker.
           dbCommand.Parameters("@p_password").Size = 1000
           If p_sessionid IsNot Nothing Then
               db.AddParameter(dbCommand, "@p_sessionId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_sessionid)
           Else
               db.AddParameter(dbCommand, "@p_sessionId", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' The session id is capped at 50 characters, and anything longer is cut before it is
           ' sent.
           dbCommand.Parameters("@p_sessionId").Size = 50
           If p_logininfo IsNot Nothing Then
               db.AddParameter(dbCommand, "@p_loginInfo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_logininfo)
           Else
               db.AddParameter(dbCommand, "@p_loginInfo", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' At 4000 characters, @p_loginInfo is the largest input, matching the size of @error.
           dbCommand.Parameters("@p_loginInfo").Size = 4000
           If p_macaddress IsNot Nothing Then
               db.AddParameter(dbCommand, "@p_MacAddress", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_macaddress)
           Else
               db.AddParameter(dbCommand, "@p_MacAddress", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' The MAC address is capped at 50 characters, like the session id.
           dbCommand.Parameters("@p_MacAddress").Size = 50
           ' Each p_out_ parameter is InputOutput rather than Output, so the caller's current
           ' value is sent in as well. A Nullable with no value is boxed as Nothing when passed as
           ' the parameter value.
           db.AddParameter(dbCommand, "@p_out_userId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_userid)
           db.AddParameter(dbCommand, "@p_out_level", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_level)
           db.AddParameter(dbCommand, "@p_out_status", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_status)
           db.AddParameter(dbCommand, "@p_out_employeeId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_employeeid)
           db.AddParameter(dbCommand, "@p_out_orgElementId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_orgelementid)
           ' String outputs need an explicit Size, or SqlClient rejects the command. With Size 10,
           ' an org element code longer than 10 characters comes back truncated.
           db.AddParameter(dbCommand, "@p_out_orgElementCode", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_orgelementcode)
           dbCommand.Parameters("@p_out_orgElementCode").Size = 10
           ' The org element name is limited to 50 characters in both directions.
           db.AddParameter(dbCommand, "@p_out_orgElementName", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_orgelementname)
           dbCommand.Parameters("@p_out_orgElementName").Size = 50
           db.AddParameter(dbCommand, "@p_out_orgElementTypeId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_orgelementtypeid)
           db.AddParameter(dbCommand, "@p_out_orgElementDepartmentId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_orgelementdepartmentid)
           db.AddParameter(dbCommand, "@p_out_currentSessionNo", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_currentsessionno)
           db.AddParameter(dbCommand, "@p_out_workingDateId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_workingdateid)
           ' Date outputs use DbType.DateTime, and CType later converts the returned value to
           ' Nullable(Of DateTime).
           db.AddParameter(dbCommand, "@p_out_workingDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_workingdate)
           db.AddParameter(dbCommand, "@p_out_financialYearId", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearid)
           db.AddParameter(dbCommand, "@p_out_financialYearStartDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearstartdate)
           db.AddParameter(dbCommand, "@p_out_financialYearEndDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearenddate)
           ' The financial year name, like the other string outputs, needs its own Size. Here it
           ' is 50.
           db.AddParameter(dbCommand, "@p_out_financialYearName", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_financialyearname)
           dbCommand.Parameters("@p_out_financialYearName").Size = 50
           db.AddParameter(dbCommand, "@p_out_cashBookStartDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_cashbookstartdate)
           ' The connection string name the procedure returns is limited to 50 characters.
           db.AddParameter(dbCommand, "@p_out_connectionStringName", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_connectionstringname)
           dbCommand.Parameters("@p_out_connectionStringName").Size = 50
           ' Same @error handling as the cashier worker: InputOutput, AnsiString, capped at 4000
           ' characters.
           db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           dbCommand.Parameters("@error").Size = 4000
           ' An unset debug flag becomes NULL rather than False.
           If debug.HasValue Then
               db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           Else
               db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' The timeout comes from ConfigManager on every call. An exception from the execute
           ' step skips all the output copying below.
           Try
               dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
               Dim resultSet As DataSet
               ' Runs the command on its own connection when transaction is Nothing, otherwise
               ' under the caller's transaction.
               If transaction Is Nothing Then
                   resultSet = db.ExecuteDataSet(dbCommand)
               Else
                   resultSet = db.ExecuteDataSet(dbCommand, transaction)
               End If
               ' Each output is read back in turn and copied only when it is not DBNull. CType
               ' converts the provider's boxed Int32 into Nullable(Of Int32).
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
               End If
               ' If the procedure leaves @p_out_userId NULL, p_out_userid keeps the value the
               ' caller passed in rather than becoming Nothing.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_userId")) Then
                   p_out_userid = CType(db.GetParameterValue(dbCommand, "@p_out_userId"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_level")) Then
                   p_out_level = CType(db.GetParameterValue(dbCommand, "@p_out_level"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_status")) Then
                   p_out_status = CType(db.GetParameterValue(dbCommand, "@p_out_status"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_employeeId")) Then
                   p_out_employeeid = CType(db.GetParameterValue(dbCommand, "@p_out_employeeId"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_orgElementId")) Then
                   p_out_orgelementid = CType(db.GetParameterValue(dbCommand, "@p_out_orgElementId"), System.Nullable(Of Int32))
               End If
               ' String outputs go through CStr. A NULL code skips the assignment, so
               ' p_out_orgelementcode still holds the caller's input.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_orgElementCode")) Then
                   p_out_orgelementcode = CStr(db.GetParameterValue(dbCommand, "@p_out_orgElementCode"))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_orgElementName")) Then
                   p_out_orgelementname = CStr(db.GetParameterValue(dbCommand, "@p_out_orgElementName"))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_orgElementTypeId")) Then
                   p_out_orgelementtypeid = CType(db.GetParameterValue(dbCommand, "@p_out_orgElementTypeId"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_orgElementDepartmentId")) Then
                   p_out_orgelementdepartmentid = CType(db.GetParameterValue(dbCommand, "@p_out_orgElementDepartmentId"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_currentSessionNo")) Then
                   p_out_currentsessionno = CType(db.GetParameterValue(dbCommand, "@p_out_currentSessionNo"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_workingDateId")) Then
                   p_out_workingdateid = CType(db.GetParameterValue(dbCommand, "@p_out_workingDateId"), System.Nullable(Of Int32))
               End If
               ' A returned working date replaces the caller's value. A NULL leaves the caller's
               ' Nullable(Of DateTime) as it was.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_workingDate")) Then
                   p_out_workingdate = CType(db.GetParameterValue(dbCommand, "@p_out_workingDate"), System.Nullable(Of DateTime))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_financialYearId")) Then
                   p_out_financialyearid = CType(db.GetParameterValue(dbCommand, "@p_out_financialYearId"), System.Nullable(Of Int32))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_financialYearStartDate")) Then
                   p_out_financialyearstartdate = CType(db.GetParameterValue(dbCommand, "@p_out_financialYearStartDate"), System.Nullable(Of DateTime))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_financialYearEndDate")) Then
                   p_out_financialyearenddate = CType(db.GetParameterValue(dbCommand, "@p_out_financialYearEndDate"), System.Nullable(Of DateTime))
               End If
               ' Like the other string outputs, the financial year name is copied back with CStr
               ' only when it is non-NULL.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_financialYearName")) Then
                   p_out_financialyearname = CStr(db.GetParameterValue(dbCommand, "@p_out_financialYearName"))
               End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_cashBookStartDate")) Then
                   p_out_cashbookstartdate = CType(db.GetParameterValue(dbCommand, "@p_out_cashBookStartDate"), System.Nullable(Of DateTime))
               End If
               ' The returned connection string name is copied back only when non-NULL. At most 50
               ' characters come back because of the Size set earlier.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_connectionStringName")) Then
                   p_out_connectionstringname = CStr(db.GetParameterValue(dbCommand, "@p_out_connectionStringName"))
               End If
               ' As in the cashier worker, a NULL @error leaves [error] with the caller's input
               ' text.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
               End If
               ' All ByRef outputs are assigned before this Return, so the caller sees them
               ' together with the DataSet.
               Return resultSet
           Catch e As Exception
               Throw e
           Finally
               ' Closes the connection only when no transaction was given and the connection is
               ' still open. A transaction's connection stays with the caller.
               If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
               End If
           End Try

       End Function 'pr_g_AuthenticateUser

       ''' <summary>
       ''' Default form of the carry-forward call. return_value and [error] are ByRef outputs, and
       ''' the organisation element, financial year, entered-by, nested-call flag and debug values
       ''' are inputs.
       ''' </summary>
       Public Shared Function pr_g_CarryForwardExtOpBal( _
           ByRef return_value As System.Nullable(Of Int32), _
           ByVal p_orgelementid As System.Nullable(Of Int32), _
           ByVal p_financialyearid As System.Nullable(Of Int32), _
           ByVal p_enteredby As System.Nullable(Of Int32), _
           ByVal p_isnestedcalling As System.Nullable(Of Boolean), _
           ByRef [error] As System.String, _
           ByVal debug As System.Nullable(Of Boolean) _
        ) As System.Data.DataSet

           ' Forwards with a Nothing DbTransaction first and Nothing as the final argument,
           ' passing every other value through unchanged.
           Return pr_g_CarryForwardExtOpBal( _
               DirectCast(Nothing, System.Data.Common.DbTransaction), _
               return_value, _
               p_orgelementid, _
               p_financialyearid, _
               p_enteredby, _
               p_isnestedcalling, _
               [error], _
               debug, _
               Nothing _
           )

       End Function 'pr_g_CarryForwardExtOpBal

#End Region 'Other Methods

   End Class 'SqlStoredProcedureExecutor
