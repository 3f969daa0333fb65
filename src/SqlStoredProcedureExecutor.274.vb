' Wraps a set of stored procedures as shared functions that each return the procedure's result
' sets as a DataSet and pass output values back through ByRef arguments. The shorter overloads
' fill in Nothing for the transaction and/or the connection string name and forward to the longest
' overload for the same procedure, which does the work. That overload resolves a Database through
' the Enterprise Library factory, builds a stored-procedure command, and adds a return-value
' parameter plus one parameter per argument. It then runs the command inside or outside the
' caller's transaction with a configured timeout and copies non-null output values back to the
' caller. When no transaction is given, an open connection left on the command is closed
' afterwards; with a transaction, the connection is left for its owner.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Every caller supplies the transaction (Nothing to run on its own) and the connection string
    ''' name (Nothing or empty for the configured default). return_value and error are ByRef and are
    ''' overwritten only when the procedure hands back a non-null value.
    ''' </summary>
    Public Shared Function pr_x_getDateDifference(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal fromdate As System.Nullable(Of System.DateTime), ByVal todate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        ' Nothing and an empty string both select ConfigManager.ConnectionStringName. Any other
        ' text, for example "Reporting", is passed to the factory as the name of a configured
        ' connection entry.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command calls the procedure by name, so each parameter added below is bound by its
        ' name, not by its position in a SQL string.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_getDateDifference")
        ' A ReturnValue parameter receives the procedure's RETURN code after execution. The value
        ' passed in here is not sent to the server.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A Nullable without a value is replaced by DBNull.Value so the procedure receives SQL
        ' NULL. With a value, the boxed DateTime is sent as it is.
        If fromdate.HasValue Then
            db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The upper date follows the same NULL rule as the lower one, so either end of the range
        ' can be left open independently.
        If todate.HasValue Then
            db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput lets the caller seed @error and then receive whatever text the procedure
        ' writes back into it.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output string needs an explicit size. 4000 bounds how many characters
        ' the returned message can hold.
        cmd.Parameters("@error").Size = 4000
        ' The debug flag is input only. Leaving it without a value sends NULL and lets the
        ' procedure apply its own handling.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim returnDataSet As DataSet
        Try
            ' The timeout comes from shared configuration, so every procedure in this class is
            ' given the same limit, in seconds.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, ExecuteDataSet manages its own connection. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are only readable after execution. A NULL result leaves the caller's
            ' variable untouched instead of setting it to DBNull. For example, a caller passing
            ' return_value = 5 still holds 5 if the parameter comes back NULL.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' GetParameterValue returns Object, and this assignment relies on VB's implicit
                ' conversion into Nullable(Of Int32).
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' CType turns the returned Object into the String the caller receives through the
                ' ByRef argument.
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            ' Failures from execution or from reading outputs go back to the caller. The Finally
            ' block runs before the exception leaves the method.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. Closing the connection
            ' behind a caller's transaction would break that transaction.
            If transaction Is Nothing Then
                ' The Nothing and Open checks make this a no-op when no connection is attached or
                ' it is already closed.
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Convenience form: it forwards with Nothing for the transaction and the connection name. The
    ''' full overload treats these as a standalone run on the configured default connection.
    ''' </summary>
    Public Shared Function pr_x_getDateForDayBegin(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_newdate As System.Nullable(Of System.DateTime), ByRef p_out_newdate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDateForDayBegin(Nothing, return_value, p_orgelementid, p_newdate, p_out_newdate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Adds a chosen connection string name. Nothing or an empty string still falls back to the
    ''' default name.
    ''' </summary>
    Public Shared Function pr_x_getDateForDayBegin(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_newdate As System.Nullable(Of System.DateTime), ByRef p_out_newdate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDateForDayBegin(Nothing, return_value, p_orgelementid, p_newdate, p_out_newdate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction, with the default connection name. The caller keeps
    ''' ownership of the transaction and its connection, which the full overload leaves open.
    ''' </summary>
    Public Shared Function pr_x_getDateForDayBegin(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_newdate As System.Nullable(Of System.DateTime), ByRef p_out_newdate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDateForDayBegin(transaction, return_value, p_orgelementid, p_newdate, p_out_newdate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getDateForDayBegin. p_out_newdate is both sent and received, while
    ''' return_value and error are written back only when the procedure returns non-null values.
    ''' </summary>
    Public Shared Function pr_x_getDateForDayBegin(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal p_newdate As System.Nullable(Of System.DateTime), ByRef p_out_newdate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        ' The connection choice is the same as in every full overload here: an empty or missing
        ' name means the configured default.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_getDateForDayBegin")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' The element id and the date are pure inputs. A missing value becomes SQL NULL rather
        ' than being omitted, so the procedure always receives both parameters.
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_newdate.HasValue Then
            db.AddParameter(cmd, "@p_newDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_newdate)
        Else
            db.AddParameter(cmd, "@p_newDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @p_out_newDate is InputOutput, so the caller's current value goes in and the procedure's
        ' value comes out. The Nullable is passed as it stands rather than being swapped for
        ' DBNull like the pure inputs above.
        db.AddParameter(cmd, "@p_out_newDate", DbType.DateTime, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_newdate)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size bounds the returned error text, the same as in the other procedures with an
        ' @error parameter.
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim returnDataSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' Choosing the transactional or standalone execution here decides whether the Finally
            ' block below closes the connection.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' The date output is copied back only when non-null. If the procedure leaves it NULL,
            ' p_out_newdate keeps whatever the caller passed in.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@p_out_newDate")) Then
                p_out_newdate = db.GetParameterValue(cmd, "@p_out_newDate")
            End If
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open for further commands. Only a
            ' standalone run has its connection closed here.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Standalone call on the default connection: Nothing is forwarded for both the transaction and
    ''' the connection name.
    ''' </summary>
    Public Shared Function pr_x_getDaysDifference(ByRef return_value As System.Nullable(Of Int32), ByVal fromdate As System.Nullable(Of System.DateTime), ByVal todate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDaysDifference(Nothing, return_value, fromdate, todate, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Standalone call on a named connection. Nothing or empty still falls back to the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_getDaysDifference(ByRef return_value As System.Nullable(Of Int32), ByVal fromdate As System.Nullable(Of System.DateTime), ByVal todate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDaysDifference(Nothing, return_value, fromdate, todate, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs on the caller's transaction with the default connection name, leaving commit, rollback
    ''' and closing to the caller.
    ''' </summary>
    Public Shared Function pr_x_getDaysDifference(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal fromdate As System.Nullable(Of System.DateTime), ByVal todate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDaysDifference(transaction, return_value, fromdate, todate, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_getDaysDifference(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal fromdate As System.Nullable(Of System.DateTime), ByVal todate As System.Nullable(Of System.DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only the procedure name differs from pr_x_getDateDifference. The parameter names and
        ' their handling are the same.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_getDaysDifference")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A missing date is sent as SQL NULL, so the procedure decides what an open-ended range
        ' means.
        If fromdate.HasValue Then
            db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, fromdate)
        Else
            db.AddParameter(cmd, "@fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If todate.HasValue Then
            db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, todate)
        Else
            db.AddParameter(cmd, "@toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's error text is sent in and replaced by the procedure's text when it returns
        ' non-null.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim returnDataSet As DataSet
        Try
            ' The same configured timeout applies here as to every other procedure in this class.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' return_value keeps its incoming value unless the return parameter comes back
            ' non-null.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a standalone run closes the connection. A transaction's connection stays with
            ' its owner.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Standalone call on the default connection, forwarding Nothing for the transaction and the
    ''' connection name.
    ''' </summary>
    Public Shared Function pr_x_getDebitAccount(ByRef return_value As System.Nullable(Of Int32), ByVal p_demanddraftid As System.Nullable(Of Int32), ByVal p_creditaccountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDebitAccount(Nothing, return_value, p_demanddraftid, p_creditaccountheadid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Standalone call on a chosen connection name. An empty or missing name uses the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_getDebitAccount(ByRef return_value As System.Nullable(Of Int32), ByVal p_demanddraftid As System.Nullable(Of Int32), ByVal p_creditaccountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDebitAccount(Nothing, return_value, p_demanddraftid, p_creditaccountheadid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs within the caller's transaction on the default connection name. The transaction's
    ''' connection is not closed afterwards.
    ''' </summary>
    Public Shared Function pr_x_getDebitAccount(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_demanddraftid As System.Nullable(Of Int32), ByVal p_creditaccountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDebitAccount(transaction, return_value, p_demanddraftid, p_creditaccountheadid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getDebitAccount. It takes two optional ids and follows the same pattern
    ''' as the other procedures, except for how its error and debug parameters are spelled.
    ''' </summary>
    Public Shared Function pr_x_getDebitAccount(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_demanddraftid As System.Nullable(Of Int32), ByVal p_creditaccountheadid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_getDebitAccount")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Both ids are optional. A missing id is sent as SQL NULL rather than zero.
        If p_demanddraftid.HasValue Then
            db.AddParameter(cmd, "@p_demandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_demanddraftid)
        Else
            db.AddParameter(cmd, "@p_demandDraftId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_creditaccountheadid.HasValue Then
            db.AddParameter(cmd, "@p_creditAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_creditaccountheadid)
        Else
            db.AddParameter(cmd, "@p_creditAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure's parameters are spelled @Error and @Debug. The Size setting and the
        ' GetParameterValue calls must use the same spelling as this AddParameter call to find the
        ' parameter.
        db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@Error").Size = 4000
        ' The debug flag uses the capitalised @Debug name to go with @Error.
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim returnDataSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code and error text are read back only after ExecuteDataSet has
            ' completed.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' The read uses the same @Error spelling under which the parameter was added.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@Error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@Error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction is involved.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Standalone call on the default connection. This procedure takes no data inputs, only the
    ''' error and debug parameters.
    ''' </summary>
    Public Shared Function pr_x_getDenomination(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDenomination(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Standalone call on a chosen connection name, falling back to the default when the name is
    ''' empty or missing.
    ''' </summary>
    Public Shared Function pr_x_getDenomination(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDenomination(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection name.
    ''' </summary>
    Public Shared Function pr_x_getDenomination(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_x_getDenomination(transaction, return_value, [error], debug, Nothing)
    End Function
    Public Shared Function pr_x_getDenomination(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_getDenomination")
        ' The return parameter is added first, and its incoming value is not sent to the server.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' The caller's error text seeds the InputOutput parameter, and 4000 bounds the text that
        ' can come back.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim returnDataSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            ' A caller transaction makes the read part of its unit of work. Without one, the call
            ' runs on its own.
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' Error text is copied back only when it is non-null, leaving the caller's string as
            ' it was otherwise.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a standalone run closes the connection here.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    Public Shared Function pr_x_getDenominationWithCashierOpening(ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32)) As DataSet
        Return pr_x_getDenominationWithCashierOpening(Nothing, return_value, p_cashierid, Nothing)
    End Function
    ''' <summary>
    ''' Standalone call on a chosen connection name. An empty or missing name uses the configured
    ''' default.
    ''' </summary>
    Public Shared Function pr_x_getDenominationWithCashierOpening(ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDenominationWithCashierOpening(Nothing, return_value, p_cashierid, connectionStringName)
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection name.
    ''' </summary>
    Public Shared Function pr_x_getDenominationWithCashierOpening(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32)) As DataSet
        Return pr_x_getDenominationWithCashierOpening(transaction, return_value, p_cashierid, Nothing)
    End Function
    ''' <summary>
    ''' Full form for pr_x_getDenominationWithCashierOpening. Only return_value and the returned
    ''' DataSet carry results back, since no error text is exchanged.
    ''' </summary>
    Public Shared Function pr_x_getDenominationWithCashierOpening(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Dim db As Database = Nothing
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command calls the procedure by name, and its parameters are bound by name.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_getDenominationWithCashierOpening")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A missing cashier id is sent as SQL NULL, so the procedure decides what an unspecified
        ' cashier means.
        If p_cashierid.HasValue Then
            db.AddParameter(cmd, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_cashierid)
        Else
            db.AddParameter(cmd, "@p_cashierId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Dim returnDataSet As DataSet
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnDataSet = db.ExecuteDataSet(cmd)
            Else
                returnDataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' return_value keeps its incoming value unless the procedure returns a non-null code.
            If Not Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            Return returnDataSet
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a standalone run closes the connection, leaving a caller's transaction
            ' untouched.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function
    ''' <summary>
    ''' Sends both a cashier id and an organisation element id. This overload forwards with Nothing
    ''' for the transaction and the connection string name.
    ''' </summary>
    Public Shared Function pr_x_getDenominationWithChestCashierOpening(ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32)) As DataSet
        Return pr_x_getDenominationWithChestCashierOpening(Nothing, return_value, p_cashierid, p_orgelementid, Nothing)
    End Function
    ''' <summary>
    ''' Forwards the chosen connection string name, with Nothing for the transaction.
    ''' </summary>
    Public Shared Function pr_x_getDenominationWithChestCashierOpening(ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Return pr_x_getDenominationWithChestCashierOpening(Nothing, return_value, p_cashierid, p_orgelementid, connectionStringName)
    End Function
    ''' <summary>
    ''' Forwards the caller's transaction with Nothing for the connection string name.
    ''' </summary>
    Public Shared Function pr_x_getDenominationWithChestCashierOpening(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_cashierid As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32)) As DataSet
        Return pr_x_getDenominationWithChestCashierOpening(transaction, return_value, p_cashierid, p_orgelementid, Nothing)
    End Function
End Class
