' Wraps stored procedures as shared functions that each return the procedure's result sets as a
' DataSet. Each procedure has overloads that differ only in whether a DbTransaction and a
' connection string name are given. The shorter overloads pass Nothing for what they leave out and
' forward to the full overload. The full overload picks a Database from the named or configured
' connection string and builds a stored procedure command. It maps each argument to a parameter,
' sending a null string or an empty Nullable as DBNull, then executes the command and copies the
' return and output values back into the ByRef arguments. Without a transaction the command's
' connection is closed afterwards; with one, the connection and the commit or rollback stay with
' the caller.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_l_GetCategoryList"
    ''' <summary>
    ''' Shortest overload. Nothing for transaction makes the call run on a connection of its own,
    ''' and Nothing for connectionStringName selects the configured default; the full overload
    ''' resolves both.
    ''' </summary>
    Public Shared Function pr_l_GetCategoryList(ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetCategoryList(Nothing, return_value, p_source, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Targets a named connection string without a transaction. An empty name is treated like
    ''' Nothing and falls back to ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Shared Function pr_l_GetCategoryList(ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_l_GetCategoryList(Nothing, return_value, p_source, p_employeeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The full overload never closes that transaction's
    ''' connection, so the caller must commit or roll back and dispose it afterwards.
    ''' </summary>
    Public Shared Function pr_l_GetCategoryList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetCategoryList(transaction, return_value, p_source, p_employeeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_GetCategoryList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim l_Database As Database
        ' IsNullOrEmpty sends both Nothing and "" to ConfigManager.ConnectionStringName, so a
        ' blank name never reaches CreateDatabase.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            l_Database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            l_Database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim l_DbCommand As DbCommand = l_Database.GetStoredProcCommand("pr_l_GetCategoryList")
        ' return_value is supplied only because AddParameter takes a value. A ReturnValue
        ' parameter ignores its input and receives the procedure's integer return code after
        ' execution.
        l_Database.AddParameter(l_DbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' ADO.NET does not send a parameter whose Value is Nothing, so a null p_source is mapped
        ' to DBNull.Value to pass an explicit SQL NULL instead.
        If ((p_source Is Nothing) _
                    = False) Then
            l_Database.AddParameter(l_DbCommand, "@p_Source", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_source)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_Source", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Declares the parameter length as 15 characters. The lookup name must match the name
        ' given to AddParameter exactly, or the collection indexer fails.
        l_DbCommand.Parameters("@p_Source").Size = 15

        ' Nullable rule for integers: p_employeeid = Nothing gives @p_EmployeeID = NULL, while a
        ' value such as 7 is sent as the Int32 7.
        If p_employeeid.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@p_EmployeeID", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_employeeid)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_EmployeeID", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so whatever string the caller holds in [error] is also sent in,
        ' and the procedure may read or overwrite it.
        l_Database.AddParameter(l_DbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' SqlClient rejects a variable-length output parameter whose Size is 0. With Size 4000,
        ' the message returned in @error is at most 4000 characters long.
        l_DbCommand.Parameters("@error").Size = 4000

        ' debug as True or False is sent as a bit; debug as Nothing is sent as SQL NULL rather
        ' than False.
        If debug.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is read from ConfigManager on every call, so changing that setting
            ' affects every wrapper. It is set inside the Try, so the Finally block still runs if
            ' this fails.
            l_DbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction, Enterprise Library opens a connection for this call. With a
            ' transaction, the command runs on the transaction's connection and within its scope.
            If (transaction Is Nothing) = True Then
                result = l_Database.ExecuteDataSet(l_DbCommand)
            Else
                result = l_Database.ExecuteDataSet(l_DbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has filled every table, because SQL
            ' Server sends return and output values after the result sets. A DBNull leaves the
            ' caller's return_value as it was instead of setting it to Nothing.
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE")) = False Then
                return_value = CType(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, [error] keeps its incoming value. For example,
            ' a caller that passes "" while the procedure never assigns @error gets "" back.
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@error")) = False Then
                [error] = CType(l_Database.GetParameterValue(l_DbCommand, "@error"), System.String)
            End If
            Return result
        Catch ex As Exception
            ' The exception is rethrown to the caller; the Finally block runs before it leaves the
            ' method.
            Throw ex
        Finally
            ' Closes only a connection this method owns. With a transaction, the connection
            ' belongs to the caller and must stay open for commit or rollback. The Nothing and
            ' State checks skip a connection that was never attached or is already closed.
            If (transaction Is Nothing) AndAlso (l_DbCommand.Connection IsNot Nothing) AndAlso (l_DbCommand.Connection.State = ConnectionState.Open) Then
                l_DbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_l_GetItemList"
    ''' <summary>
    ''' No transaction and no connection string name; forwards Nothing for both, as the other
    ''' wrappers do.
    ''' </summary>
    Public Shared Function pr_l_GetItemList(ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_categaryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetItemList(Nothing, return_value, p_source, p_categaryid, p_employeeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_GetItemList(ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_categaryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_l_GetItemList(Nothing, return_value, p_source, p_categaryid, p_employeeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction overload. The caller keeps the transaction's connection open and ends the
    ''' transaction itself.
    ''' </summary>
    Public Shared Function pr_l_GetItemList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_categaryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetItemList(transaction, return_value, p_source, p_categaryid, p_employeeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_GetItemList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_source As String, ByVal p_categaryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim l_Database As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            l_Database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            l_Database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand marks the command as a stored procedure call, so the parameters
        ' below are matched by name and the procedure name must match the database object.
        Dim l_DbCommand As DbCommand = l_Database.GetStoredProcCommand("pr_l_GetItemList")
        l_Database.AddParameter(l_DbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        If ((p_source Is Nothing) _
                    = False) Then
            l_Database.AddParameter(l_DbCommand, "@p_Source", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_source)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_Source", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Uses the same declared length of 15 as in pr_l_GetCategoryList, so both wrappers size
        ' the source string alike.
        l_DbCommand.Parameters("@p_Source").Size = 15

        ' p_categaryid = Nothing sends NULL for @p_CategaryId; a value such as 3 is sent as the
        ' Int32 3.
        If p_categaryid.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@p_CategaryId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_categaryid)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_CategaryId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_employeeid.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@p_EmployeeID", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_employeeid)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_EmployeeID", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        l_Database.AddParameter(l_DbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Gives @error the same 4000-character limit as in the other wrappers, which a
        ' variable-length output parameter needs.
        l_DbCommand.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout is set per call from ConfigManager, inside the Try, so the Finally block
            ' always runs.
            l_DbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) = True Then
                result = l_Database.ExecuteDataSet(l_DbCommand)
            Else
                result = l_Database.ExecuteDataSet(l_DbCommand, transaction)
            End If

            ' Read only after all result tables are filled. A DBNull keeps the caller's value
            ' rather than clearing it.
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE")) = False Then
                return_value = CType(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' If @error comes back NULL, [error] holds what the caller sent in.
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@error")) = False Then
                [error] = CType(l_Database.GetParameterValue(l_DbCommand, "@error"), System.String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' A connection is closed here only when this call opened it, meaning no transaction
            ' was given and the connection is still open.
            If (transaction Is Nothing) AndAlso (l_DbCommand.Connection IsNot Nothing) AndAlso (l_DbCommand.Connection.State = ConnectionState.Open) Then
                l_DbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_l_GetLockerIssueForPassing"
    ''' <summary>
    ''' No transaction and no connection string name; both resolve in the full overload.
    ''' </summary>
    Public Shared Function pr_l_GetLockerIssueForPassing(ByRef return_value As System.Nullable(Of Integer), ByVal ispass As System.Nullable(Of Boolean), ByVal userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetLockerIssueForPassing(Nothing, return_value, ispass, userid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_GetLockerIssueForPassing(ByRef return_value As System.Nullable(Of Integer), ByVal ispass As System.Nullable(Of Boolean), ByVal userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_l_GetLockerIssueForPassing(Nothing, return_value, ispass, userid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, whose connection is left open for the caller.
    ''' </summary>
    Public Shared Function pr_l_GetLockerIssueForPassing(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal ispass As System.Nullable(Of Boolean), ByVal userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetLockerIssueForPassing(transaction, return_value, ispass, userid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_GetLockerIssueForPassing(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal ispass As System.Nullable(Of Boolean), ByVal userid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim l_Database As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            l_Database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            l_Database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim l_DbCommand As DbCommand = l_Database.GetStoredProcCommand("pr_l_GetLockerIssueForPassing")
        l_Database.AddParameter(l_DbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' ispass = Nothing sends NULL for @IsPass, not False; True or False are sent as a bit.
        If ispass.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@IsPass", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, ispass)
        Else
            l_Database.AddParameter(l_DbCommand, "@IsPass", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        ' userid = Nothing sends NULL for @UserID; a value such as 12 is sent as the Int32 12.
        If userid.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@UserID", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, userid)
        Else
            l_Database.AddParameter(l_DbCommand, "@UserID", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        l_Database.AddParameter(l_DbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The explicit Size lets @error carry back a message of up to 4000 characters.
        l_DbCommand.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The shared configured timeout, set inside the Try so that the cleanup still runs.
            l_DbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) = True Then
                result = l_Database.ExecuteDataSet(l_DbCommand)
            Else
                result = l_Database.ExecuteDataSet(l_DbCommand, transaction)
            End If

            ' Return and output values are available only after ExecuteDataSet has read every
            ' result set. A DBNull leaves the ByRef argument unchanged.
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE")) = False Then
                return_value = CType(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@error")) = False Then
                [error] = CType(l_Database.GetParameterValue(l_DbCommand, "@error"), System.String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Leaves the connection open whenever a transaction was passed, because it belongs to
            ' the caller.
            If (transaction Is Nothing) AndAlso (l_DbCommand.Connection IsNot Nothing) AndAlso (l_DbCommand.Connection.State = ConnectionState.Open) Then
                l_DbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_l_GetloadSearchItem"
    ''' <summary>
    ''' loadSearchItem
    ''' </summary>
    Public Shared Function pr_l_GetloadSearchItem(ByRef return_value As System.Nullable(Of Integer), ByVal p_empid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetloadSearchItem(Nothing, return_value, p_empid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' loadSearchItem
    ''' </summary>
    Public Shared Function pr_l_GetloadSearchItem(ByRef return_value As System.Nullable(Of Integer), ByVal p_empid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_l_GetloadSearchItem(Nothing, return_value, p_empid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' loadSearchItem
    ''' </summary>
    Public Shared Function pr_l_GetloadSearchItem(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_empid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_GetloadSearchItem(transaction, return_value, p_empid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' loadSearchItem
    ''' </summary>
    Public Shared Function pr_l_GetloadSearchItem(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_empid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_l_GetloadSearchItem. It has a single input, @p_empId, plus @error
        ' and the debug flag; return values are handled as in the other wrappers.
        Dim l_Database As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            l_Database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            l_Database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim l_DbCommand As DbCommand = l_Database.GetStoredProcCommand("pr_l_GetloadSearchItem")
        l_Database.AddParameter(l_DbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' p_empid = Nothing sends NULL for @p_empId instead of leaving the parameter out.
        If p_empid.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@p_empId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_empid)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_empId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        l_Database.AddParameter(l_DbCommand, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Output sizing for @error, needed because its type has variable length.
        l_DbCommand.Parameters("@error").Size = 4000

        If debug.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            l_Database.AddParameter(l_DbCommand, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            l_DbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) = True Then
                result = l_Database.ExecuteDataSet(l_DbCommand)
            Else
                result = l_Database.ExecuteDataSet(l_DbCommand, transaction)
            End If

            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE")) = False Then
                ' Copied back only when not DBNull, so the caller's earlier return_value survives
                ' a NULL.
                return_value = CType(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@error")) = False Then
                [error] = CType(l_Database.GetParameterValue(l_DbCommand, "@error"), System.String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule: close the connection only when no transaction was supplied and
            ' it is still open.
            If (transaction Is Nothing) AndAlso (l_DbCommand.Connection IsNot Nothing) AndAlso (l_DbCommand.Connection.State = ConnectionState.Open) Then
                l_DbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_l_SB_getAuthor"
    ''' <summary>
    ''' Get Author list 
    ''' </summary>
    Public Shared Function pr_l_SB_getAuthor(ByRef return_value As System.Nullable(Of Integer), ByVal p_authorname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_SB_getAuthor(Nothing, return_value, p_authorname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function
    ''' <summary>
    ''' Get Author list 
    ''' </summary>
    Public Shared Function pr_l_SB_getAuthor(ByRef return_value As System.Nullable(Of Integer), ByVal p_authorname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_l_SB_getAuthor(Nothing, return_value, p_authorname, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Get Author list 
    ''' </summary>
    Public Shared Function pr_l_SB_getAuthor(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_authorname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_SB_getAuthor(transaction, return_value, p_authorname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function
    ''' <summary>
    ''' Get Author list 
    ''' </summary>
    Public Shared Function pr_l_SB_getAuthor(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_authorname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Full overload for pr_l_SB_getAuthor. It has no @error parameter; instead
        ' @p_out_totalRowCount comes back through p_out_totalrowcount, alongside the return code.
        Dim l_Database As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            l_Database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            l_Database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim l_DbCommand As DbCommand = l_Database.GetStoredProcCommand("pr_l_SB_getAuthor")
        l_Database.AddParameter(l_DbCommand, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)

        ' A null p_authorname becomes DBNull so that the procedure receives an explicit NULL.
        If ((p_authorname Is Nothing) _
                    = False) Then
            l_Database.AddParameter(l_DbCommand, "@p_authorName", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_authorname)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_authorName", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Declares a length of 100 characters for @p_authorName.
        l_DbCommand.Parameters("@p_authorName").Size = 100

        ' p_rowcount = Nothing sends NULL for @p_rowCount; a value such as 25 is sent as the Int32
        ' 25.
        If p_rowcount.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@p_rowCount", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_rowcount)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_rowCount", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' p_out_totalrowcount goes in as given, with no DBNull branch. As an Int32 of fixed
        ' length, it needs no Size to be returned.
        l_Database.AddParameter(l_DbCommand, "@p_out_totalRowCount", System.Data.DbType.Int32, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, p_out_totalrowcount)

        If ((p_criteria Is Nothing) _
                    = False) Then
            l_Database.AddParameter(l_DbCommand, "@p_criteria", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_criteria)
        Else
            l_Database.AddParameter(l_DbCommand, "@p_criteria", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Declares a length of 1000 characters for @p_criteria.
        l_DbCommand.Parameters("@p_criteria").Size = 1000

        If debug.HasValue = True Then
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            l_Database.AddParameter(l_DbCommand, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            l_DbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) = True Then
                result = l_Database.ExecuteDataSet(l_DbCommand)
            Else
                result = l_Database.ExecuteDataSet(l_DbCommand, transaction)
            End If

            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE")) = False Then
                return_value = CType(l_Database.GetParameterValue(l_DbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' If the procedure leaves @p_out_totalRowCount NULL, the caller's value stays. For
            ' example, passing Nothing and getting NULL back leaves p_out_totalrowcount as
            ' Nothing.
            If IsDBNull(l_Database.GetParameterValue(l_DbCommand, "@p_out_totalRowCount")) = False Then
                p_out_totalrowcount = CType(l_Database.GetParameterValue(l_DbCommand, "@p_out_totalRowCount"), System.Nullable(Of Integer))
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the command's connection only when no transaction was given and it is still
            ' open.
            If (transaction Is Nothing) AndAlso (l_DbCommand.Connection IsNot Nothing) AndAlso (l_DbCommand.Connection.State = ConnectionState.Open) Then
                l_DbCommand.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_l_SB_getCategory"
    ''' <summary>
    ''' Get Category List 
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getCategory(ByRef return_value As System.Nullable(Of Integer), ByVal p_categoryname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Forwards Nothing for both the transaction and the name, so the call runs on its own
        ' connection using the configured default connection string. Return and output values
        ' reach the caller through the ByRef arguments.
        Return pr_l_SB_getCategory(Nothing, return_value, p_categoryname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function
    ''' <summary>
    ''' Get Category List 
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getCategory(ByRef return_value As System.Nullable(Of Integer), ByVal p_categoryname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Same, but with a named connection string; an empty name falls back to the configured
        ' default.
        Return pr_l_SB_getCategory(Nothing, return_value, p_categoryname, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Get Category List 
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getCategory(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_categoryname As String, ByVal p_rowcount As System.Nullable(Of Integer), ByRef p_out_totalrowcount As System.Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Runs inside the caller's transaction and forwards Nothing as the name, so the default
        ' connection string is used for the Database.
        Return pr_l_SB_getCategory(transaction, return_value, p_categoryname, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function
#End Region

End Class
