' Runs a set of report stored procedures through the Enterprise Library Database abstraction and
' returns each procedure's result sets as a DataSet. Each procedure has a group of overloads. The
' shorter ones pass Nothing for the transaction or for the connection string name and forward to
' the full overload. The full overload picks a database, adds parameters in a fixed pattern,
' executes the command, and copies the return status and error text back through ByRef arguments.
' Every full overload shown reads the shared ConfigManager default connection name and command
' timeout.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetOverdueLetterCorrespondance"
        ''' <summary>
        ''' Runs outside any transaction on the named connection. A Nothing or empty name still
        ''' falls back to the configured default, because the full overload checks for that.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueLetterCorrespondance(ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_npacalculationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Return pr_x_r_GetOverdueLetterCorrespondance(Nothing, return_value, p_fromaccountid, p_toaccountid, p_npacalculationdate, [error], debug, connectionStringName)
        End Function

        ''' <summary>
        ''' Use this form inside a caller's transaction. Passing Nothing as the name means the
        ''' Database is created from the configured default entry, and that Database then executes
        ''' against the given transaction.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueLetterCorrespondance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_npacalculationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetOverdueLetterCorrespondance(transaction, return_value, p_fromaccountid, p_toaccountid, p_npacalculationdate, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Does all the work for this procedure. return_value and [error] act as both inputs and
        ''' outputs. Each is overwritten only when the procedure sends back a non-null value, so
        ''' otherwise the caller's earlier values survive the call.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueLetterCorrespondance(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountid As Nullable(Of Int32), ByVal p_toaccountid As Nullable(Of Int32), ByVal p_npacalculationdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Dim db As Database
                ' For example, a connectionStringName of Nothing or "" resolves to
                ' ConfigManager.ConnectionStringName, and any other text is looked up as a
                ' configured connection entry of that name.
                If String.IsNullOrEmpty(connectionStringName) Then
                        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                        db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                ' The procedure name must match the server object exactly. For a stored procedure
                ' command the parameters below are bound by name, so their spelling, not their
                ' order, must match the procedure's declaration.
                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOverdueLetterCorrespondance")
                
                ' A ReturnValue parameter only receives the procedure's RETURN status. The value
                ' passed in here is not sent to the server.
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
                ' Each nullable input follows the same rule: Nothing becomes DBNull.Value, so the
                ' procedure sees SQL NULL; otherwise the wrapped value is sent. For example,
                ' p_fromaccountid = Nothing sends NULL, while 1050 sends 1050.
                If(p_fromaccountid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_FromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
                End If
                If(p_toaccountid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_ToAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
                End If
                If(p_npacalculationdate Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_NpaCalculationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_NpaCalculationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_npacalculationdate)
                End If
                ' InputOutput lets the caller pass text in and receive the procedure's message
                ' back. AnsiString maps to a non-Unicode varchar type.
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
                ' Variable-length output parameters need an explicit size. With 4000, a message of
                ' up to 4000 characters can come back even when the text passed in was shorter or
                ' Nothing. A longer message is cut to that length.
                dbCommand.Parameters("@error").Size = 4000
                ' Debug follows the same Nothing-to-NULL rule, so the procedure receives NULL
                ' rather than False when no flag is given.
                If (debug Is Nothing) Then
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
                End If
                Try
                        ' CommandTimeout is measured in seconds and covers the whole
                        ' ExecuteDataSet call. Every wrapper in the class takes it from shared
                        ' configuration.
                        dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                        Dim returnValue As DataSet
                        ' Without a transaction, the Database obtains its own connection for this
                        ' command. With a transaction, the command runs on that transaction's
                        ' connection and becomes part of its work.
                        If transaction Is Nothing Then
                                returnValue = db.ExecuteDataSet(dbCommand)
                        Else
                                returnValue = db.ExecuteDataSet(dbCommand, transaction)
                        End If

                        ' Output and return values are read only after ExecuteDataSet has consumed
                        ' every result set, because that is when the provider makes them
                        ' available. The IsDBNull guard keeps the caller's value when none came
                        ' back. The assignment converts Object to Nullable(Of Int32) implicitly.
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
							return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
						End If
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
							[error] = db.GetParameterValue(dbCommand, "@error")
						End If

                        ' The DataSet holds one table for each result set the procedure produced,
                        ' in the order they were returned.
                        Return returnValue
                Catch ex As Exception
                        Throw ex
                Finally
                        ' Only a connection that this call obtained is closed. A transaction's
                        ' connection belongs to the caller, and closing it would roll back that
                        ' caller's pending transaction.
                        If transaction Is Nothing Then
                                ' Each condition is checked in turn, so a command that never got a
                                ' connection, or whose connection is already closed, is left
                                ' untouched.
                                If dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                                        dbCommand.Connection.Close()
                                End If
                        End If
                End Try
        End Function
#End Region

#Region "pr_x_r_GetOverdueReport"
        ''' <summary>
        ''' Shortest form: no transaction and the configured default connection. All other arguments
        ''' are forwarded unchanged.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueReport(ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountheadid As Nullable(Of Int32), ByVal p_toaccountheadid As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetOverdueReport(Nothing, return_value, p_fromaccountheadid, p_toaccountheadid, p_asondate, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Runs outside a transaction on the named connection, or on the default connection when
        ''' the name is Nothing or empty.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueReport(ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountheadid As Nullable(Of Int32), ByVal p_toaccountheadid As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Return pr_x_r_GetOverdueReport(Nothing, return_value, p_fromaccountheadid, p_toaccountheadid, p_asondate, [error], debug, connectionStringName)
        End Function

        ''' <summary>
        ''' Runs inside the caller's transaction using the configured default connection entry.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountheadid As Nullable(Of Int32), ByVal p_toaccountheadid As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetOverdueReport(transaction, return_value, p_fromaccountheadid, p_toaccountheadid, p_asondate, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Follows the same steps as the overdue-letter wrapper above. Only the procedure name and
        ''' its three inputs differ: a range of head ids and an as-on date.
        ''' </summary>
        Public Shared Function pr_x_r_GetOverdueReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromaccountheadid As Nullable(Of Int32), ByVal p_toaccountheadid As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                        db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetOverdueReport")
                
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
                ' Each end of the head-id range is sent independently, so one bound can be NULL
                ' while the other is set. For example, from 10 with to Nothing sends 10 and NULL;
                ' the procedure decides what an open end means.
                If(p_fromaccountheadid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_FromAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_FromAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountheadid)
                End If
                If(p_toaccountheadid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_ToAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_ToAccountHeadid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountheadid)
                End If
                ' A Nothing date is sent as NULL rather than being replaced with today's date
                ' here.
                If(p_asondate Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_AsOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
                End If
                ' The error text goes in and comes back through this one parameter, so anything
                ' the caller passes is what the procedure sees on entry.
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
                dbCommand.Parameters("@error").Size = 4000
                If (debug Is Nothing) Then
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
                End If
                Try
                        ' The timeout is set inside the Try block, so a failure here still reaches
                        ' the Finally cleanup.
                        dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                        Dim returnValue As DataSet
                        If transaction Is Nothing Then
                                returnValue = db.ExecuteDataSet(dbCommand)
                        Else
                                returnValue = db.ExecuteDataSet(dbCommand, transaction)
                        End If

                        ' Both outputs are read after execution; a NULL from the procedure leaves
                        ' the caller's return_value and [error] as they were.
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
							return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
						End If
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
							[error] = db.GetParameterValue(dbCommand, "@error")
						End If

                        Return returnValue
                Catch ex As Exception
                        Throw ex
                Finally
                        ' The same ownership rule applies: a caller-supplied transaction keeps its
                        ' connection open for later commands.
                        If transaction Is Nothing Then
                                If dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                                        dbCommand.Connection.Close()
                                End If
                        End If
                End Try
        End Function
#End Region

#Region "pr_x_r_GetPLTemplateReport"
        ''' <summary>
        ''' This procedure has the most inputs of any wrapper here: eight report arguments plus the
        ''' common return, error and debug ones. The shorter overloads pass them all positionally.
        ''' </summary>
        Public Shared Function pr_x_r_GetPLTemplateReport(ByRef return_value As Nullable(Of Int32), ByVal p_userdefinedtemplateid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_displayallheads As Nullable(Of Boolean), ByVal p_showclosingzerobalance As Nullable(Of Boolean), ByVal p_tbtype As Nullable(Of Int32), ByVal p_extcounterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                ' Several neighbouring arguments share a type, such as the two dates and the two
                ' Booleans. Swapping them in a forwarding call would still compile but would send
                ' the wrong values.
                Return pr_x_r_GetPLTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, p_tbtype, p_extcounterid, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Runs outside a transaction on a named connection; Nothing or "" selects the configured
        ''' default.
        ''' </summary>
        Public Shared Function pr_x_r_GetPLTemplateReport(ByRef return_value As Nullable(Of Int32), ByVal p_userdefinedtemplateid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_displayallheads As Nullable(Of Boolean), ByVal p_showclosingzerobalance As Nullable(Of Boolean), ByVal p_tbtype As Nullable(Of Int32), ByVal p_extcounterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Return pr_x_r_GetPLTemplateReport(Nothing, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, p_tbtype, p_extcounterid, [error], debug, connectionStringName)
        End Function

        ''' <summary>
        ''' Runs inside the caller's transaction on the configured default connection entry.
        ''' </summary>
        Public Shared Function pr_x_r_GetPLTemplateReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userdefinedtemplateid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_displayallheads As Nullable(Of Boolean), ByVal p_showclosingzerobalance As Nullable(Of Boolean), ByVal p_tbtype As Nullable(Of Int32), ByVal p_extcounterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetPLTemplateReport(transaction, return_value, p_userdefinedtemplateid, p_fromdate, p_todate, p_orgelementid, p_displayallheads, p_showclosingzerobalance, p_tbtype, p_extcounterid, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Builds the command with eight report inputs, each mapped from Nothing to NULL
        ''' individually, then executes it and copies back the return status and error text.
        ''' </summary>
        Public Shared Function pr_x_r_GetPLTemplateReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userdefinedtemplateid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_displayallheads As Nullable(Of Boolean), ByVal p_showclosingzerobalance As Nullable(Of Boolean), ByVal p_tbtype As Nullable(Of Int32), ByVal p_extcounterid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                        db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetPLTemplateReport")
                
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
                If(p_userdefinedtemplateid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_UserDefinedTemplateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userdefinedtemplateid)
                End If
                ' The two dates are independent, so a range with only one end set is passed
                ' through as-is. For example, from 2 Jan with to Nothing sends NULL for the upper
                ' end.
                If(p_fromdate Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
                End If
                If(p_todate Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
                End If
                If(p_orgelementid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
                End If
                ' The two Boolean flags are three-state: True, False or Nothing, and Nothing is
                ' sent as NULL.
                If(p_displayallheads Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_DisplayAllHeads", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_displayallheads)
                End If
                If(p_showclosingzerobalance Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_ShowClosingZeroBalance", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_showclosingzerobalance)
                End If
                ' p_tbtype is passed through as a plain integer. Its meaning is defined by the
                ' procedure, not by this code.
                If(p_tbtype Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_tbType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_tbType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_tbtype)
                End If
                If(p_extcounterid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_extCounterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_extCounterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_extcounterid)
                End If
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
                dbCommand.Parameters("@error").Size = 4000
                If (debug Is Nothing) Then
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
                End If
                Try
                        ' This wrapper uses the same shared timeout as the simpler wrappers, even
                        ' though it sends more inputs.
                        dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                        Dim returnValue As DataSet
                        If transaction Is Nothing Then
                                ' When no transaction is given, each call gets a fresh connection
                                ' for the configured or named database.
                                returnValue = db.ExecuteDataSet(dbCommand)
                        Else
                                returnValue = db.ExecuteDataSet(dbCommand, transaction)
                        End If

                        ' The return status is taken from the ReturnValue parameter only, and only
                        ' when it is not NULL.
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
							return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
						End If
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
							[error] = db.GetParameterValue(dbCommand, "@error")
						End If

                        Return returnValue
                Catch ex As Exception
                        Throw ex
                Finally
                        ' Connection cleanup runs whether execution succeeded or threw.
                        If transaction Is Nothing Then
                                If dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                                        dbCommand.Connection.Close()
                                End If
                        End If
                End Try
        End Function
#End Region

#Region "pr_x_r_GetPrimarySecurityDetails"
        ''' <summary>
        ''' Runs with no transaction and the default connection. The account head id comes before
        ''' the date range in every overload of this procedure.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrimarySecurityDetails(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetPrimarySecurityDetails(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Runs outside a transaction on the named or default connection.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrimarySecurityDetails(ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Return pr_x_r_GetPrimarySecurityDetails(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
        End Function

        ''' <summary>
        ''' Runs inside the caller's transaction on the configured default connection entry.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrimarySecurityDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetPrimarySecurityDetails(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Has one account head id and a from/to date range, each sent as NULL when Nothing. The
        ''' rest of the flow matches the other full overloads.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrimarySecurityDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountheadid As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Dim db As Database
                If String.IsNullOrEmpty(connectionStringName) Then
                        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
                Else
                        db = DatabaseFactory.CreateDatabase(connectionStringName)
                End If

                Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_GetPrimarySecurityDetails")
                
                db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
                ' A Nothing head id sends NULL, which leaves it to the procedure to decide whether
                ' to cover every head or none.
                If(p_accountheadid Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
                End If
                If(p_fromdate Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
                End If
                If(p_todate Is Nothing) Then
                        db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                        db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
                End If
                ' The error message buffer uses the same 4000-character size as the other
                ' wrappers, so messages are limited to the same length.
                db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
                dbCommand.Parameters("@error").Size = 4000
                If (debug Is Nothing) Then
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
                Else
                    db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
                End If
                Try
                        dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                        Dim returnValue As DataSet
                        If transaction Is Nothing Then
                                returnValue = db.ExecuteDataSet(dbCommand)
                        Else
                                returnValue = db.ExecuteDataSet(dbCommand, transaction)
                        End If

                        ' The converted return status is written back only when the procedure
                        ' supplied one.
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
							return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
						End If
                        If(Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
							[error] = db.GetParameterValue(dbCommand, "@error")
						End If

                        Return returnValue
                Catch ex As Exception
                        Throw ex
                Finally
                        ' The command is closed only when no transaction was given, so a caller
                        ' chaining several wrappers on one transaction can keep using its
                        ' connection.
                        If transaction Is Nothing Then
                                If dbCommand IsNot Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                                        dbCommand.Connection.Close()
                                End If
                        End If
                End Try
        End Function
#End Region

#Region "pr_x_r_GetPrincipleStatement"
        ''' <summary>
        ''' Runs with no transaction and the default connection. Here the date range comes first and
        ''' the account id last, unlike the security-details wrapper, so positional callers must
        ''' follow this order.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrincipleStatement(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetPrincipleStatement(Nothing, return_value, p_fromdate, p_todate, p_accountid, [error], debug, Nothing)
        End Function

        ''' <summary>
        ''' Same argument order as the shorter form, plus a connection string name.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrincipleStatement(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
                Return pr_x_r_GetPrincipleStatement(Nothing, return_value, p_fromdate, p_todate, p_accountid, [error], debug, connectionStringName)
        End Function

        ''' <summary>
        ''' The transaction form keeps the same date-range-then-account-id order as the other
        ''' overloads of this procedure.
        ''' </summary>
        Public Shared Function pr_x_r_GetPrincipleStatement(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
                Return pr_x_r_GetPrincipleStatement(transaction, return_value, p_fromdate, p_todate, p_accountid, [error], debug, Nothing)
        End Function
#End Region

End Class
