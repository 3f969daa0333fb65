' Runs named SQL Server stored procedures through the Enterprise Library Database abstraction and
' returns their result sets as a DataSet. Each full method picks a database by connection-string
' name and builds a stored-procedure command. Nullable inputs become DBNull when they have no
' value, and every command also carries a return value, two 4000-character in/out text parameters
' and a debug flag. After the command runs, the method copies the output parameters back into the
' caller's ByRef variables. The shorter overloads only supply Nothing for the transaction, the
' connection-string name, or both, and forward to the full version. Without a transaction the
' method owns the connection and closes it in Finally; with a transaction the caller's connection
' is left open.
Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_ms_GetTotalValueofReportItem. Unlike the tree-view calls below, p_isfortnite and
    ''' p_showrecord are Int32 values sent as DbType.Int32, so callers pass numbers such as 0 or 1
    ''' rather than True or False. Pass Nothing for transaction to run outside a transaction, and
    ''' Nothing or "" for connectionStringName to use the configured default.
    ''' </summary>
    Public Shared Function pr_ms_GetTotalValueofReportItem( _
        ByVal transaction As DbTransaction, _
        ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_dateupto As Nullable(Of System.DateTime),  _
        ByVal p_reportid As Nullable(Of System.Int32),  _
        ByVal p_isfortnite As Nullable(Of System.Int32),  _
        ByVal p_orgelementid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Int32),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and "" are treated alike and both fall back to
        ' ConfigManager.ConnectionStringName. Any other value is passed to DatabaseFactory exactly
        ' as given, so a misspelled name fails here, before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

     ' Create the DbCommand object and then add the parameter information.
     Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_GetTotalValueofReportItem")
     ' For a ReturnValue parameter the provider ignores the value passed in. The parameter only
     ' gives the procedure's RETURN status a slot to be written into, so the incoming return_value
     ' has no effect on the call.
     db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
     ' Each nullable input is sent as DBNull.Value when it has no value, so the procedure sees SQL
     ' NULL rather than 0 or a minimum date. For example, p_dateupto = Nothing sends NULL, while
     ' p_reportid = 2 sends 2.
     if p_dateupto.HasValue Then 
       db.AddParameter(cmd, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_dateupto)
     Else
       db.AddParameter(cmd, "@p_dateUpto", DbType.DateTime, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     if p_reportid.HasValue Then 
       db.AddParameter(cmd, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_reportid)
     Else
       db.AddParameter(cmd, "@p_reportId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     if p_isfortnite.HasValue Then 
       db.AddParameter(cmd, "@p_isFortnite", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_isfortnite)
     Else
       db.AddParameter(cmd, "@p_isFortnite", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     if p_orgelementid.HasValue Then 
       db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
     Else
       db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     ' The show-record flag here uses the parameter name "@P_ShowRecord" and type Int32, so a
     ' caller's 1 or 0 goes through unchanged.
     if p_showrecord.HasValue Then 
       db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_showrecord)
     Else
       db.AddParameter(cmd, "@P_ShowRecord", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     ' Return_Query and error are InputOutput, so whatever the caller holds in these variables is
     ' sent to the procedure. After execution the procedure's value is read back into the same
     ' variables.
     db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, return_query)
     ' A variable-length output parameter needs an explicit Size to receive text back. With 4000,
     ' returned text is limited to that many characters.
     cmd.Parameters("@Return_Query").Size = 4000
     ' The error text uses the same in/out pattern and the same 4000-character limit as
     ' Return_Query.
     db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
     cmd.Parameters("@error").Size = 4000
     if debug.HasValue Then 
       db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
     Else
       db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If

      Try
        ' The timeout comes from configuration instead of the provider default and covers the
        ' whole ExecuteDataSet call, including reading every result set.
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        Dim result As DataSet
        ' Without a transaction, Enterprise Library opens a connection for this call only. With a
        ' transaction, the command runs on that transaction's connection, so its work commits or
        ' rolls back together with the caller's other statements.
        If transaction Is Nothing Then
          result = db.ExecuteDataSet(cmd)
        Else
          result = db.ExecuteDataSet(cmd, transaction)
        End If

        ' Output parameters are read only after ExecuteDataSet has consumed all result sets. A
        ' NULL return status leaves return_value as the caller passed it, so a variable reused
        ' across calls can still hold an earlier call's status.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then 
          return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
        End If

        ' A NULL Return_Query from the procedure keeps whatever text the caller sent in, because
        ' the assignment is skipped.
        If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then 
          return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), System.String)
        End If

        ' The same rule applies to error: if [error] goes in as Nothing and the procedure sets
        ' nothing, it comes back as Nothing.
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then 
          [error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
        End If

        Return result
      Catch ex As Exception
        Throw ex
      Finally
        ' The connection is closed only when this method owned it. With a transaction, the caller
        ' still needs the connection open to commit or roll back, and closing it would end that
        ' work. The null and state checks let this step pass quietly when no connection is
        ' attached or the library has already closed it.
        If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
          cmd.Connection.Close()
        End If
      End Try
    End Function

        ''' <summary>
        ''' Full form of the ReportGroupTreeView call, and the three overloads after it forward
        ''' here. Here p_showrecord is a Boolean sent as DbType.Boolean, unlike the Int32 flag in
        ''' pr_ms_GetTotalValueofReportItem.
        ''' </summary>
        Public Shared Function pr_ms_ReportGroupTreeView( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

     ' Create the DbCommand object and then add the parameter information.
     Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_ReportGroupTreeView")
     db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
     if p_maingroupid.HasValue Then 
       db.AddParameter(cmd, "@p_mainGroupId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_maingroupid)
     Else
       db.AddParameter(cmd, "@p_mainGroupId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     ' A missing p_showrecord goes to the procedure as NULL, not False, so the procedure's own
     ' handling of NULL decides what is shown.
     if p_showrecord.HasValue Then 
       db.AddParameter(cmd, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_showrecord)
     Else
       db.AddParameter(cmd, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     ' Any text the caller puts in return_query or [error] before the call reaches the procedure
     ' as input.
     db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, return_query)
     cmd.Parameters("@Return_Query").Size = 4000
     db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
     cmd.Parameters("@error").Size = 4000
     if debug.HasValue Then 
       db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
     Else
       db.AddParameter(cmd, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If

      Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        Dim result As DataSet
        If transaction Is Nothing Then
          ' Tables from the procedure land in the DataSet in the order it produces them. The data
          ' adapter's default naming calls them Table, Table1 and so on.
          result = db.ExecuteDataSet(cmd)
        Else
          result = db.ExecuteDataSet(cmd, transaction)
        End If

        ' Only a non-NULL status overwrites return_value, so a caller checking the status should
        ' clear the variable before the call.
        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then 
          return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then 
          return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), System.String)
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then 
          [error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
        End If

        Return result
      Catch ex As Exception
        Throw ex
      Finally
        ' Same ownership rule as in the other full methods: a connection that belongs to the
        ' caller's transaction is never closed here.
        If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
          cmd.Connection.Close()
        End If
      End Try
    End Function

    ''' <summary>
    ''' Convenience overload with no transaction and the default connection. For example,
    ''' p_maingroupid = 5 and p_showrecord = True run the procedure on the database named by
    ''' ConfigManager.ConnectionStringName, because the forwarded Nothing name takes the fallback
    ''' branch.
    ''' </summary>
    Public Shared Function pr_ms_ReportGroupTreeView( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      ' The ByRef arguments are passed straight through, so the outputs written by the full
      ' overload reach this caller's variables.
      Return pr_ms_ReportGroupTreeView(Nothing, return_value, p_maingroupid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

    ''' <summary>
    ''' Runs outside any transaction on the named connection string. An empty or Nothing name still
    ''' falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_ms_ReportGroupTreeView( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
      Return pr_ms_ReportGroupTreeView(Nothing, return_value, p_maingroupid,p_showrecord,return_query,[error],debug,connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default configured database. The full overload
    ''' leaves the connection open, so committing, rolling back and closing it stay with the caller.
    ''' </summary>
    Public Shared Function pr_ms_ReportGroupTreeView( _
        ByVal transaction As DbTransaction, _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      Return pr_ms_ReportGroupTreeView(transaction, return_value, p_maingroupid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

        Public Shared Function pr_ms_ReportGroupValueTreeView( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

     ' Create the DbCommand object and then add the parameter information.
     Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_ReportGroupValueTreeView")
     db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
     if p_maingroupid.HasValue Then 
       db.AddParameter(cmd, "@p_mainGroupId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_maingroupid)
     Else
       db.AddParameter(cmd, "@p_mainGroupId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     ' Here too True, False and Nothing map to 1, 0 and NULL for the procedure.
     if p_showrecord.HasValue Then 
       db.AddParameter(cmd, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_showrecord)
     Else
       db.AddParameter(cmd, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, return_query)
     cmd.Parameters("@Return_Query").Size = 4000
     db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
     cmd.Parameters("@error").Size = 4000
     ' Debug follows the same Nothing-to-NULL rule as the other inputs, so an omitted flag is left
     ' to the procedure's NULL handling.
     if debug.HasValue Then 
       db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
     Else
       db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If

      Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        Dim result As DataSet
        ' The branch decides who owns the connection, and the Finally block below depends on that:
        ' it closes the connection only on the no-transaction path.
        If transaction Is Nothing Then
          result = db.ExecuteDataSet(cmd)
        Else
          result = db.ExecuteDataSet(cmd, transaction)
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then 
          return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
        End If

        ' Return_Query is read back after execution and copied only when non-NULL.
        If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then 
          return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), System.String)
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then 
          [error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
        End If

        Return result
      Catch ex As Exception
        Throw ex
      Finally
        ' Closing only on the no-transaction path lets later commands in the same transaction
        ' reuse the open connection.
        If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
          cmd.Connection.Close()
        End If
      End Try
    End Function

    ''' <summary>
    ''' Shortest overload: no transaction and the default connection, with the outputs still
    ''' returned through the ByRef arguments.
    ''' </summary>
    Public Shared Function pr_ms_ReportGroupValueTreeView( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      Return pr_ms_ReportGroupValueTreeView(Nothing, return_value, p_maingroupid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

    ''' <summary>
    ''' Chooses the database by name but runs without a transaction, so the full overload closes its
    ''' connection afterwards.
    ''' </summary>
    Public Shared Function pr_ms_ReportGroupValueTreeView( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
      Return pr_ms_ReportGroupValueTreeView(Nothing, return_value, p_maingroupid,p_showrecord,return_query,[error],debug,connectionStringName)
    End Function

    ''' <summary>
    ''' Joins the caller's transaction on the default database. Outputs come back as usual, and the
    ''' connection stays open for the caller.
    ''' </summary>
    Public Shared Function pr_ms_ReportGroupValueTreeView( _
        ByVal transaction As DbTransaction, _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_maingroupid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      Return pr_ms_ReportGroupValueTreeView(transaction, return_value, p_maingroupid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

        ''' <summary>
        ''' Full form for pr_ms_ReportItemsValue, selected by p_mainreportid instead of a group id.
        ''' The boolean show flag, the two text outputs and the debug flag match the group tree-view
        ''' calls.
        ''' </summary>
        Public Shared Function pr_ms_ReportItemsValue( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
          db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
          db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

     ' Create the DbCommand object and then add the parameter information.
     Dim cmd As DbCommand = db.GetStoredProcCommand("pr_ms_ReportItemsValue")
     db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
     ' A missing report id is sent as NULL rather than 0, so the procedure can tell "no id given"
     ' apart from an id of zero.
     if p_mainreportid.HasValue Then 
       db.AddParameter(cmd, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_mainreportid)
     Else
       db.AddParameter(cmd, "@p_mainReportId", DbType.Int32, ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     if p_showrecord.HasValue Then 
       db.AddParameter(cmd, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_showrecord)
     Else
       db.AddParameter(cmd, "@p_ShowRecord", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If
     db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, return_query)
     cmd.Parameters("@Return_Query").Size = 4000
     db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
     ' As with Return_Query, error text longer than 4000 characters does not come back whole.
     cmd.Parameters("@error").Size = 4000
     if debug.HasValue Then 
       db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
     Else
       db.AddParameter(cmd, "@debug", DbType.[Boolean], ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
     End If

      Try
        cmd.CommandTimeout = ConfigManager.CommandTimeOut
        Dim result As DataSet
        ' Passing a transaction whose connection belongs to another database is not checked here.
        ' The library receives whatever db and transaction are paired.
        If transaction Is Nothing Then
          result = db.ExecuteDataSet(cmd)
        Else
          result = db.ExecuteDataSet(cmd, transaction)
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then 
          return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of System.Int32))
        End If

        If Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then 
          return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), System.String)
        End If

        ' If the procedure reports a problem only through [error] and does not raise one, the call
        ' still returns normally, so callers have to inspect [error] themselves.
        If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then 
          [error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
        End If

        Return result
      Catch ex As Exception
        Throw ex
      Finally
        ' An exception from ExecuteDataSet still reaches this block, so an owned connection is
        ' closed on failure as well as on success.
        If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
          cmd.Connection.Close()
        End If
      End Try
    End Function

    ''' <summary>
    ''' No-transaction, default-connection shortcut for pr_ms_ReportItemsValue.
    ''' </summary>
    Public Shared Function pr_ms_ReportItemsValue( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      Return pr_ms_ReportItemsValue(Nothing, return_value, p_mainreportid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

    ''' <summary>
    ''' Named-connection shortcut without a transaction. Passing "" behaves the same as the previous
    ''' overload.
    ''' </summary>
    Public Shared Function pr_ms_ReportItemsValue( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
      Return pr_ms_ReportItemsValue(Nothing, return_value, p_mainreportid,p_showrecord,return_query,[error],debug,connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction shortcut on the default database. The caller's connection is not closed.
    ''' </summary>
    Public Shared Function pr_ms_ReportItemsValue( _
        ByVal transaction As DbTransaction, _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      Return pr_ms_ReportItemsValue(transaction, return_value, p_mainreportid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

    ''' <summary>
    ''' Convenience overloads for pr_ms_ReportItemsValueWithReportdate. They add a cut-off date and
    ''' an org element id to the report-items inputs, and each forwards to a form that takes the
    ''' transaction first and the connection-string name last.
    ''' </summary>
    Public Shared Function pr_ms_ReportItemsValueWithReportdate( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_dateupto As Nullable(Of System.DateTime),  _
        ByVal p_orgelementid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      ' Forwards Nothing for both the transaction and the connection-string name. The ByRef
      ' outputs are passed through, so values written into return_value, return_query and [error]
      ' reach this caller.
      Return pr_ms_ReportItemsValueWithReportdate(Nothing, return_value, p_mainreportid,p_dateupto,p_orgelementid,p_showrecord,return_query,[error],debug,Nothing)
    End Function

    ''' <summary>
    ''' Adds a connection-string name but still passes no transaction.
    ''' </summary>
    Public Shared Function pr_ms_ReportItemsValueWithReportdate( _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_dateupto As Nullable(Of System.DateTime),  _
        ByVal p_orgelementid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean),  _
        ByVal connectionStringName As String) As DataSet
      Return pr_ms_ReportItemsValueWithReportdate(Nothing, return_value, p_mainreportid,p_dateupto,p_orgelementid,p_showrecord,return_query,[error],debug,connectionStringName)
    End Function

    ''' <summary>
    ''' Uses the caller's transaction and passes Nothing as the connection-string name, so the
    ''' name-based fallback decides the database.
    ''' </summary>
    Public Shared Function pr_ms_ReportItemsValueWithReportdate( _
        ByVal transaction As DbTransaction, _
         ByRef return_value as Nullable(Of System.Int32), _
        ByVal p_mainreportid As Nullable(Of System.Int32),  _
        ByVal p_dateupto As Nullable(Of System.DateTime),  _
        ByVal p_orgelementid As Nullable(Of System.Int32),  _
        ByVal p_showrecord As Nullable(Of System.Boolean),  _
        ByRef return_query As System.String,  _
        ByRef [error] As System.String,  _
        ByVal debug As Nullable(Of System.Boolean) ) As DataSet
      Return pr_ms_ReportItemsValueWithReportdate(transaction, return_value, p_mainreportid,p_dateupto,p_orgelementid,p_showrecord,return_query,[error],debug,Nothing)
    End Function


End Class
