' Wraps database stored procedures as shared functions that run each procedure by name and return
' its result sets as a DataSet. Each procedure has shorter overloads that fill in Nothing for the
' transaction or the connection string name and delegate to the fullest overload, which does all
' the work. That overload creates a Database from the given connection string name, or from
' ConfigManager.ConnectionStringName when none is given. It then binds the parameters, sending
' DBNull for missing values, and applies ConfigManager.CommandTimeOut before executing inside or
' outside the caller's transaction. Afterwards it copies the procedure's return code and @error
' text back through ByRef arguments and closes the connection only when no transaction was
' supplied.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ' Methods 

    ' pr_g_getGUIComponentDetails 

    Public Shared Function pr_g_getGUIComponentDetails(ByRef return_value As Nullable(Of Integer), ByVal p_guicomponentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passes Nothing as the transaction, so the procedure runs on a connection the full
        ' overload manages and closes itself.
        Return pr_g_getGUIComponentDetails(Nothing, return_value, p_guicomponentid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_g_getGUIComponentDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_guicomponentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passes Nothing as the connection string name, so the Database is built from
        ' ConfigManager.ConnectionStringName while the caller's transaction is still used for
        ' execution.
        Return pr_g_getGUIComponentDetails(transaction, return_value, p_guicomponentid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Builds the command, runs it and maps its outputs back to the caller. return_value and
    ''' [error] are changed only after a successful execution and only when the database returned a
    ''' non-null value. If execution throws, both keep whatever the caller passed in.
    ''' </summary>
    Public Shared Function pr_g_getGUIComponentDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_guicomponentid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        ' IsNullOrEmpty treats Nothing and an empty string alike, so both fall back to the
        ' configured default connection string name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the literal procedure name, so it must match the procedure's name in
        ' the database exactly.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getGUIComponentDetails")

        ' A ReturnValue parameter only receives the integer from the procedure's RETURN statement,
        ' so the value passed in here has no effect on the call.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing id is sent as DBNull rather than leaving the parameter out. The procedure
        ' therefore always receives @p_guiComponentId, as NULL when p_guicomponentid is Nothing.
        If p_guicomponentid.HasValue Then
            db.AddParameter(command, "@p_guiComponentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_guicomponentid)
        Else
            db.AddParameter(command, "@p_guiComponentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput means the caller's current [error] text is sent in and the procedure may
        ' overwrite it. When [error] is Nothing, the value bound is Nothing, not DBNull.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' String output parameters need an explicit size for the provider to return text. The size
        ' is set after AddParameter because the AddParameter overload used here takes no size, and
        ' 4000 characters is the longest @error text read back.
        command.Parameters("@error").Size = 4000
        ' debug follows the same rule as the id: Nothing becomes a database NULL, while True or
        ' False is sent as a Boolean.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from shared configuration, so every procedure in this class waits
            ' the same number of seconds before a timeout is raised.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, the library opens and releases its own connection. With one,
            ' the command is enlisted in the caller's transaction and runs on that transaction's
            ' connection.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' Output parameters are only filled once execution has finished, so they are read
            ' after ExecuteDataSet. For example, if the procedure ends with RETURN 0, return_value
            ' becomes 0; if the value is DBNull, the caller's value is kept.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' [error] is replaced only when the procedure left a non-null value in @error, so a
            ' NULL result keeps the text the caller passed in.
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            ' The exception propagates to the caller. The Finally block below still runs first, so
            ' connection cleanup happens on both success and failure.
            Throw ex
        Finally
            ' A connection belonging to the caller's transaction must stay open so the caller can
            ' commit or roll back. Only a connection used without a transaction is closed here.
            If (transaction Is Nothing) Then
                If ((command.Connection IsNot Nothing) _
                            AndAlso (command.Connection.State = ConnectionState.Open)) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ' pr_g_getGUIComponents 

    Public Shared Function pr_g_getGUIComponents(ByRef return_value As Nullable(Of Integer), ByVal p_menuid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Shortest overload: passes Nothing for both the transaction and the connection string
        ' name, so the default connection is used and the call runs outside any transaction.
        Return pr_g_getGUIComponents(Nothing, return_value, p_menuid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getGUIComponents(ByRef return_value As Nullable(Of Integer), ByVal p_menuid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Uses the named connection string but no transaction. An empty name behaves the same as
        ' Nothing and selects the default.
        Return pr_g_getGUIComponents(Nothing, return_value, p_menuid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_g_getGUIComponents(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_menuid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction against the default connection string, because the
        ' name is passed as Nothing.
        Return pr_g_getGUIComponents(transaction, return_value, p_menuid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getGUIComponents(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_menuid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command targets pr_g_getGUIComponents, so the DataSet holds whatever result sets
        ' that procedure selects.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getGUIComponents")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' When p_menuid is Nothing, the procedure receives a NULL @p_menuId instead of an integer.
        If p_menuid.HasValue Then
            db.AddParameter(command, "@p_menuId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_menuid)
        Else
            db.AddParameter(command, "@p_menuId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' return_value is overwritten only when the server produced a non-null return code.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls made without a transaction; a transaction's
            ' connection stays open for the caller to commit or roll back.
            If (transaction Is Nothing) Then
                If ((command.Connection IsNot Nothing) _
                            AndAlso (command.Connection.State = ConnectionState.Open)) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ' pr_g_getLastPosition 

    Public Shared Function pr_g_getLastPosition(ByRef return_value As Nullable(Of Integer), ByVal p_startsearch As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with no transaction and no connection string name, so the default configured
        ' connection is used.
        Return pr_g_getLastPosition(Nothing, return_value, p_startsearch, p_parentaccountheadid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getLastPosition(ByRef return_value As Nullable(Of Integer), ByVal p_startsearch As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_getLastPosition(Nothing, return_value, p_startsearch, p_parentaccountheadid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_g_getLastPosition(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_startsearch As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_getLastPosition(transaction, return_value, p_startsearch, p_parentaccountheadid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Takes two independent integer inputs. Each one is sent as NULL on its own when its Nullable
    ''' has no value, so either may be omitted without affecting the other.
    ''' </summary>
    Public Shared Function pr_g_getLastPosition(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_startsearch As Nullable(Of Integer), ByVal p_parentaccountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getLastPosition")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_startsearch = 5 with p_parentaccountheadid = Nothing sends @p_startSearch
        ' = 5 and @p_parentAccountHeadId = NULL.
        If p_startsearch.HasValue Then
            db.AddParameter(command, "@p_startSearch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_startsearch)
        Else
            db.AddParameter(command, "@p_startSearch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_parentaccountheadid.HasValue Then
            db.AddParameter(command, "@p_parentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parentaccountheadid)
        Else
            db.AddParameter(command, "@p_parentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is bound after the id inputs, as in the other procedures. The same 4000-character
        ' size is applied on the next line.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has returned. A DBNull return code
            ' leaves the caller's return_value as it was.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The same cleanup as the other procedures: a connection belonging to a supplied
            ' transaction is left open.
            If (transaction Is Nothing) Then
                If ((command.Connection IsNot Nothing) _
                            AndAlso (command.Connection.State = ConnectionState.Open)) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ' pr_g_getNoOfChildAccountHead 

    Public Shared Function pr_g_getNoOfChildAccountHead(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Shortest overload: no transaction, and the configured default connection string.
        Return pr_g_getNoOfChildAccountHead(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getNoOfChildAccountHead(ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_getNoOfChildAccountHead(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_g_getNoOfChildAccountHead(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_getNoOfChildAccountHead(transaction, return_value, p_accountheadid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getNoOfChildAccountHead(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_accountheadid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getNoOfChildAccountHead")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' When p_accountheadid is Nothing, the procedure receives a NULL @p_accountHeadId.
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' If the procedure returns, say, 3, return_value becomes 3; if no non-null return code
            ' comes back, the caller's value is kept.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) Then
                If ((command.Connection IsNot Nothing) _
                            AndAlso (command.Connection.State = ConnectionState.Open)) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ' pr_g_getTempletReportRows 

    Public Shared Function pr_g_getTempletReportRows(ByRef return_value As Nullable(Of Integer), ByVal p_templetreportid As Nullable(Of Integer), ByVal p_parenttempletreportrowid As Nullable(Of Integer), ByVal p_padstring As String, ByVal p_nextleveloffset As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards all five inputs unchanged and adds Nothing for the transaction and the
        ' connection string name.
        Return pr_g_getTempletReportRows(Nothing, return_value, p_templetreportid, p_parenttempletreportrowid, p_padstring, p_nextleveloffset, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getTempletReportRows(ByRef return_value As Nullable(Of Integer), ByVal p_templetreportid As Nullable(Of Integer), ByVal p_parenttempletreportrowid As Nullable(Of Integer), ByVal p_padstring As String, ByVal p_nextleveloffset As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_g_getTempletReportRows(Nothing, return_value, p_templetreportid, p_parenttempletreportrowid, p_padstring, p_nextleveloffset, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_g_getTempletReportRows(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_templetreportid As Nullable(Of Integer), ByVal p_parenttempletreportrowid As Nullable(Of Integer), ByVal p_padstring As String, ByVal p_nextleveloffset As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_g_getTempletReportRows(transaction, return_value, p_templetreportid, p_parenttempletreportrowid, p_padstring, p_nextleveloffset, [error], debug, Nothing)
    End Function

    Public Shared Function pr_g_getTempletReportRows(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_templetreportid As Nullable(Of Integer), ByVal p_parenttempletreportrowid As Nullable(Of Integer), ByVal p_padstring As String, ByVal p_nextleveloffset As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_getTempletReportRows")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_templetreportid.HasValue Then
            db.AddParameter(command, "@p_TempletReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templetreportid)
        Else
            db.AddParameter(command, "@p_TempletReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_parenttempletreportrowid.HasValue Then
            db.AddParameter(command, "@p_parentTempletReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parenttempletreportrowid)
        Else
            db.AddParameter(command, "@p_parentTempletReportRowId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Strings use IsNot Nothing rather than HasValue. Nothing is sent as NULL, but an empty
        ' string is not null here, so it is sent as an empty string.
        If p_padstring IsNot Nothing Then
            db.AddParameter(command, "@p_padString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_padstring)
        Else
            db.AddParameter(command, "@p_padString", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The size is set after the parameter is added because this AddParameter overload takes no
        ' size; the parameter is declared 5 characters wide.
        command.Parameters("@p_padString").Size = 5
        ' The offset follows the same Nothing-to-NULL rule as the two id inputs above.
        If p_nextleveloffset.HasValue Then
            db.AddParameter(command, "@p_nextLevelOffset", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_nextleveloffset)
        Else
            db.AddParameter(command, "@p_nextLevelOffset", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' The return code is read only after execution; a null result leaves return_value
            ' unchanged.
            If (Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If (Not IsDBNull(db.GetParameterValue(command, "@error"))) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection used without a transaction is closed; inside a transaction, the
            ' caller keeps control of the connection.
            If (transaction Is Nothing) Then
                If ((command.Connection IsNot Nothing) _
                            AndAlso (command.Connection.State = ConnectionState.Open)) Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ' pr_g_getTodo 

    Public Shared Function pr_g_getTodo(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_isunread As Nullable(Of Boolean), ByVal p_isread As Nullable(Of Boolean), ByVal p_isarchive As Nullable(Of Boolean)) As DataSet
        ' These overloads take no [error] or debug arguments; they forward the user id and the
        ' three flags. Nothing is passed for the transaction and the connection string name.
        Return pr_g_getTodo(Nothing, return_value, p_userid, p_isunread, p_isread, p_isarchive, Nothing)
    End Function

    Public Shared Function pr_g_getTodo(ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_isunread As Nullable(Of Boolean), ByVal p_isread As Nullable(Of Boolean), ByVal p_isarchive As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Forwards with the given connection string name and no transaction.
        Return pr_g_getTodo(Nothing, return_value, p_userid, p_isunread, p_isread, p_isarchive, connectionStringName)
    End Function

    Public Shared Function pr_g_getTodo(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_isunread As Nullable(Of Boolean), ByVal p_isread As Nullable(Of Boolean), ByVal p_isarchive As Nullable(Of Boolean)) As DataSet
        ' Forwards with the caller's transaction and Nothing as the connection string name.
        Return pr_g_getTodo(transaction, return_value, p_userid, p_isunread, p_isread, p_isarchive, Nothing)
    End Function

End Class
