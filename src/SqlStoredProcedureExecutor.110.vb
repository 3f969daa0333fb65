' Wraps a group of item and library-card stored procedures as static functions that return the
' procedure's result sets as a DataSet. Each procedure has short overloads that fill in Nothing
' for the transaction or the connection-string name and forward to a full overload. The full
' overload picks a Database from a named connection string or the configured default. It builds a
' stored-procedure command with a return-value parameter, nullable inputs, an in/out @error string
' and a debug flag, and runs it inside or outside the caller's transaction. It then copies the
' return code and @error back through ByRef arguments, and closes the connection only when no
' transaction was supplied.
Option Strict On
Option Explicit On

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Data
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_l_getItemRegisterDetails outside any transaction against the named connection
    ''' string. A null or empty name is resolved to the configured default by the full overload, so
    ''' callers can pass either.
    ''' </summary>
    Public Shared Function pr_l_getItemRegisterDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemRegisterDetails(Nothing, return_value, p_categoryid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Enlists the call in the caller's transaction and passes Nothing as the connection name,
    ''' which makes the full overload use ConfigManager.ConnectionStringName for the Database
    ''' object.
    ''' </summary>
    Public Shared Function pr_l_getItemRegisterDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemRegisterDetails(transaction, return_value, p_categoryid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Builds the parameter list, executes, then reads output parameters back into return_value and
    ''' [error]. Those ByRef arguments are written only after a successful execution, so if anything
    ''' throws, the caller still holds the values it passed in.
    ''' </summary>
    Public Shared Function pr_l_getItemRegisterDetails(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing and an empty string are treated alike: both select
        ' ConfigManager.ConnectionStringName, so a blank name never reaches CreateDatabase.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemRegisterDetails")
        ' With ReturnValue direction, ADO.NET sends nothing for this parameter, so the incoming
        ' return_value is ignored here. It is overwritten later from the procedure's RETURN code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value is sent as DBNull.Value so the procedure sees SQL NULL. For
        ' example, p_categoryid = Nothing sends @p_categoryId as NULL, while p_categoryid = 12
        ' sends 12.
        If p_categoryid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
        Else
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is both input and output. The caller's current string is sent to the procedure,
        ' and whatever the procedure leaves in it is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size to receive a value. 4000
        ' characters is the most the procedure can hand back through @error, and longer text is
        ' cut to that length.
        dbCommand.Parameters("@error").Size = 4000
        ' Same NULL mapping as the inputs. debug = Nothing sends @Debug as NULL rather than False,
        ' so the procedure can tell "not given" from "off".
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout, in seconds, comes from shared configuration instead of the provider
            ' default. It is set inside the Try so the Finally cleanup still runs if reading it
            ' fails.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet

            ' Without a transaction, Enterprise Library supplies its own connection for this one
            ' call. With a transaction, the command runs on the transaction's connection, so its
            ' work commits or rolls back with the caller's other statements.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values become available only after the result sets have been read.
            ' A DBNull return code leaves return_value as the caller passed it.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                ' The boxed Int32 held by the parameter converts directly into Nullable(Of Int32).
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' If the procedure leaves @error NULL, [error] keeps the string the caller sent in.
            ' Callers that need to tell a fresh message from a stale one must clear it before the
            ' call.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return results
        Catch ex As Exception
            ' The exception goes back to the caller, and the Finally block still runs first, so
            ' the connection this call used is closed before the caller sees the failure.
            Throw ex
        Finally
            ' Only a connection this call obtained is closed. With a transaction the caller owns
            ' the connection, and closing it here would end the transaction before the caller
            ' could commit.
            If transaction Is Nothing Then
                ' The Connection is checked for Nothing before its State is read, because a
                ' failure during execution can leave the command without a connection.
                If Not dbCommand.Connection Is Nothing Then
                    ' Close runs only while the state is still Open, since ExecuteDataSet may
                    ' already have released the connection itself.
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Shortest form: no transaction and no connection name, so pr_l_getItemRenewal runs once on
    ''' the configured default database with its own connection.
    ''' </summary>
    Public Shared Function pr_l_getItemRenewal(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemRenewal(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the shortest form, but a non-empty connectionStringName selects that configured
    ''' connection instead of the default.
    ''' </summary>
    Public Shared Function pr_l_getItemRenewal(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemRenewal(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction against the default connection-string name. The
    ''' transaction's connection stays open afterwards for the caller to commit or roll back.
    ''' </summary>
    Public Shared Function pr_l_getItemRenewal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemRenewal(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemRenewal(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' The connection name is resolved before the command is built, because
        ' GetStoredProcCommand and AddParameter come from the chosen Database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemRenewal")
        ' Return-value parameter. The value passed here is ignored on the way in; it is filled
        ' from the procedure's RETURN after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Gives @error room for up to 4000 characters of returned text. Without a size, the output
        ' value could not be received.
        dbCommand.Parameters("@error").Size = 4000
        ' A missing debug flag is sent as NULL, while True or False is passed through unchanged.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet

            ' A null transaction means a standalone call. Otherwise the command is bound to the
            ' transaction and its connection.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' The caller's return_value changes only when the procedure produced a non-NULL return
            ' code.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A non-NULL @error replaces the caller's string. A NULL leaves the caller's original
            ' text in place.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Only standalone calls close the connection here. Transactional calls leave it to the
            ' transaction's owner.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Standalone call to pr_l_getItemRenewallist on the default connection, with two optional
    ''' filters that become SQL NULL when left empty.
    ''' </summary>
    Public Shared Function pr_l_getItemRenewallist(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemRenewallist(Nothing, return_value, p_categoryid, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call to the renewal list on a named connection. An empty name falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_l_getItemRenewallist(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemRenewallist(Nothing, return_value, p_categoryid, p_employeeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call to the renewal list using the default connection-string name for the
    ''' Database object.
    ''' </summary>
    Public Shared Function pr_l_getItemRenewallist(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemRenewallist(transaction, return_value, p_categoryid, p_employeeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemRenewallist(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemRenewallist")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each filter is mapped on its own. Passing only p_employeeid = 5 sends @p_categoryId as
        ' NULL and @p_employeeId as 5, and passing neither sends both as NULL.
        If p_categoryid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
        Else
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' An employee id of 0 still counts as a value and is sent as 0; only Nothing becomes NULL.
        If p_employeeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The in/out message parameter is added after the filters. It is read back by name, so its
        ' position does not affect how the result is collected.
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet

            ' ExecuteDataSet reads every result set the procedure returns into one DataSet, with
            ' one table per result set.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            ' The DataSet is returned after both ByRef outputs have been updated, so the caller
            ' sees all three results together.
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup for a standalone call. A caller-supplied transaction keeps its connection
            ' open after this method returns.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    Public Shared Function pr_l_getItemReturn(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemReturn(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call to the item-return procedure on the connection string named by the caller,
    ''' or the default when that name is blank.
    ''' </summary>
    Public Shared Function pr_l_getItemReturn(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemReturn(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call to the item-return procedure. The caller must commit or roll back, since
    ''' this method never closes a transaction's connection.
    ''' </summary>
    Public Shared Function pr_l_getItemReturn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemReturn(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemReturn(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemReturn")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The caller's current [error] text goes in as the initial value of @error; AnsiString
        ' sends it as a non-Unicode string.
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet

            ' Transaction choice decides which ExecuteDataSet overload runs, and therefore who
            ' owns the connection afterwards.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' @error is copied back only when not NULL, matching the handling of the return code
            ' above.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Skipped for transactional calls so the caller's transaction is not cut off by a
            ' closed connection.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Standalone call to pr_l_getItemReturnlist with optional category and employee filters on the
    ''' default connection.
    ''' </summary>
    Public Shared Function pr_l_getItemReturnlist(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemReturnlist(Nothing, return_value, p_categoryid, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload, but with a caller-chosen connection-string name.
    ''' </summary>
    Public Shared Function pr_l_getItemReturnlist(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemReturnlist(Nothing, return_value, p_categoryid, p_employeeid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call to the return list. The connection name is Nothing, so the configured
    ''' default names the Database object.
    ''' </summary>
    Public Shared Function pr_l_getItemReturnlist(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemReturnlist(transaction, return_value, p_categoryid, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Mirrors the renewal-list wrapper parameter for parameter, but targets
    ''' pr_l_getItemReturnlist.
    ''' </summary>
    Public Shared Function pr_l_getItemReturnlist(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Integer), ByVal p_employeeid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemReturnlist")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' category Nothing gives NULL and category 3 gives 3. The employee filter below is handled
        ' the same way, independently of this one.
        If p_categoryid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
        Else
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_employeeid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error follows the filters, with the same 4000-character output size set on the next
        ' line.
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet

            ' Standalone calls use a connection supplied by the library; transactional calls reuse
            ' the transaction's connection.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when this call obtained it, as in the other full
            ' overloads.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Standalone call to pr_l_getItemTypeList on the default connection. The procedure takes no
    ''' filter inputs.
    ''' </summary>
    Public Shared Function pr_l_getItemTypeList(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemTypeList(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Standalone call to the item-type list on a named connection. A blank name selects the
    ''' default.
    ''' </summary>
    Public Shared Function pr_l_getItemTypeList(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getItemTypeList(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transactional call to the item-type list using the default connection-string name.
    ''' </summary>
    Public Shared Function pr_l_getItemTypeList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getItemTypeList(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_l_getItemTypeList(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getItemTypeList")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.[AnsiString], ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' The flag is sent as @debug, spelled in lower case, and a missing value becomes NULL.
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim results As DataSet

            ' Chooses between a library-supplied connection and the caller's transaction, which
            ' decides whether the Finally block closes anything.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' The returned @error text replaces the caller's string only when the procedure set it
            ' to a non-NULL value.
            If (Not (IsDBNull(db.GetParameterValue(dbCommand, "@error")))) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If
            Return results
        Catch ex As Exception
            Throw ex
        Finally
            ' Transactional calls skip cleanup. A standalone call closes its connection if it is
            ' still open.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Standalone call to pr_l_getLibraryCard. It forwards Nothing for both the transaction and the
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCard(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getLibraryCard(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Forwards to the five-argument overload with no transaction and the caller's
    ''' connection-string name.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCard(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Return pr_l_getLibraryCard(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction with Nothing as the connection-string name.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCard(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_l_getLibraryCard(transaction, return_value, [error], debug, Nothing)
    End Function

End Class
