' Exposes database stored procedures as shared functions that run the procedure and return its
' result sets as a DataSet. Each procedure has several overloads. The shorter ones fill in Nothing
' for the transaction or the connection-string name and forward to a longer overload, so the real
' work for a procedure happens in one place. The full overload picks the Database from the given
' name or the configured default, builds a stored-procedure command with empty nullable arguments
' mapped to DBNull, and runs it either on its own or inside the caller's transaction. It then
' copies the return status and string output parameters back into the ByRef arguments and, in
' Finally, closes the connection only when no caller transaction was supplied.
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Imports System.Data.SqlClient
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
#Region "ExecuteDataSet Function"
    ''' <summary>
    ''' This overload has no connection-string name. Passing Nothing makes the full overload fall
    ''' back to ConfigManager.ConnectionStringName. A Nothing transaction is allowed and means the
    ''' procedure runs on its own connection.
    ''' </summary>
    Public Shared Function [Pr_b_GetSQColumnsName](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal templetreportid As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_GetSQColumnsName(transaction, return_value, templetreportid, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' In this full overload the ByRef return_value, return_query and error arguments are both
    ''' inputs and results. After a successful run, each is replaced by its parameter's value unless
    ''' that value came back NULL, in which case the caller's value is kept. The returned DataSet
    ''' holds one table per result set the procedure produces.
    ''' </summary>
    Public Shared Function [Pr_b_GetSQColumnsName](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal templetreportid As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        ' Nothing and the empty string are treated alike here. Both select the default connection
        ' string from ConfigManager, so an explicit name is used only when it has at least one
        ' character.
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text must match the procedure name on the server as written. The parameter
        ' names added below must likewise match the procedure's declared parameters.
        Dim command As DbCommand = database.GetStoredProcCommand("Pr_b_GetSQColumnsName")
        ' With ReturnValue direction the argument's incoming value is not sent to the server. The
        ' parameter instead receives the integer from the procedure's RETURN statement, which is
        ' read back after execution.
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nullable inputs are translated explicitly: an empty Int32? becomes DBNull.Value, so the
        ' procedure receives SQL NULL. Leaving the parameter's value as Nothing would mean no
        ' value is supplied at all, which the provider does not treat as NULL.
        If templetreportid.HasValue Then
            database.AddParameter(command, "@TempletReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, templetreportid)
        Else
            database.AddParameter(command, "@TempletReportId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' InputOutput sends the caller's current text into the procedure and lets the procedure
        ' overwrite it, so whatever the caller passes in for return_query is visible inside the
        ' procedure.
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Variable-length output parameters need an explicit Size so the provider can allocate
        ' room for the returned text; output longer than 4000 characters is cut to that length.
        ' The parameter is looked up by name after AddParameter, so this name must match the one
        ' used above.
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' The debug argument follows the same NULL mapping. An empty Boolean? reaches the
        ' procedure as SQL NULL rather than False, so the procedure's own NULL handling decides
        ' what happens.
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from shared configuration and applies to this call only. A
            ' procedure that runs longer fails with an exception, which passes through the Catch
            ' and Finally below.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the Database object opens a connection for this call and
            ' fills the DataSet completely before returning. With a transaction, the command runs
            ' on the transaction's connection, so its work commits or rolls back together with the
            ' caller's other statements.
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' Output parameters are populated only after execution finishes, so they are read here
            ' and not earlier. Each read checks for DBNull first. For example, if the procedure
            ' sets @Return_Query to NULL, return_query keeps the value the caller passed in
            ' instead of becoming Nothing.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The boxed Integer is converted to Int32?, so return_value ends up holding the
                ' procedure's status code.
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only connections opened for this call are closed. When a transaction was passed in,
            ' its connection belongs to the caller and must stay open for later commands and the
            ' final commit or rollback. AndAlso short-circuits, so State is read only once
            ' Connection is known not to be Nothing.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The Pr_b_GetSQDocuments overloads form a chain. The two without a transaction pass Nothing
    ''' for it, the two without a name pass Nothing for the name, and all of them end in the
    ''' six-argument overload.
    ''' </summary>
    Public Shared Function [Pr_b_GetSQDocuments](ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_GetSQDocuments(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function [Pr_b_GetSQDocuments](ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSQDocuments(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function [Pr_b_GetSQDocuments](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_GetSQDocuments(transaction, return_value, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This follows the same flow as the Pr_b_GetSQColumnsName full overload, but the procedure
    ''' takes no identifying input. Besides debug, it receives only the current return_query and
    ''' error text.
    ''' </summary>
    Public Shared Function [Pr_b_GetSQDocuments](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("Pr_b_GetSQDocuments")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The close condition is the same as in the other full overloads. A standalone call's
            ' connection is closed, while a caller's transaction connection is left open.
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Pr_b_GetSQTempletReportName also takes no input besides debug. These overloads only fill in
    ''' Nothing for the missing transaction and connection-string name.
    ''' </summary>
    Public Shared Function [Pr_b_GetSQTempletReportName](ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_GetSQTempletReportName(Nothing, return_value, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function [Pr_b_GetSQTempletReportName](ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_b_GetSQTempletReportName(Nothing, return_value, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function [Pr_b_GetSQTempletReportName](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_GetSQTempletReportName(transaction, return_value, return_query, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This builds the command with the same parameter set as Pr_b_GetSQDocuments, against a
    ''' different procedure name. A change to the shared output handling therefore has to be made in
    ''' both.
    ''' </summary>
    Public Shared Function [Pr_b_GetSQTempletReportName](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("Pr_b_GetSQTempletReportName")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' 4000 is the size used for every string output parameter in this file.
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' As in the other full overloads, a DBNull check guards each copy, so a NULL output
            ' never overwrites the ByRef argument with Nothing.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Pr_b_LoadDocuments adds two nullable filters, accountid and documenttypeid, which these
    ''' overloads pass along unchanged with Nothing for the missing transaction and name.
    ''' </summary>
    Public Shared Function [Pr_b_LoadDocuments](ByRef return_value As Int32?, ByVal accountid As Int32?, ByVal documenttypeid As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_LoadDocuments(Nothing, return_value, accountid, documenttypeid, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function [Pr_b_LoadDocuments](ByRef return_value As Int32?, ByVal accountid As Int32?, ByVal documenttypeid As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_b_LoadDocuments(Nothing, return_value, accountid, documenttypeid, return_query, [error], debug, connectionStringName)
    End Function
    Public Shared Function [Pr_b_LoadDocuments](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal accountid As Int32?, ByVal documenttypeid As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_b_LoadDocuments(transaction, return_value, accountid, documenttypeid, return_query, [error], debug, Nothing)
    End Function
    Public Shared Function [Pr_b_LoadDocuments](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal accountid As Int32?, ByVal documenttypeid As Int32?, ByRef return_query As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("Pr_b_LoadDocuments")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, accountid = 42 with an empty documenttypeid sends @accountId = 42 and
        ' @documentTypeId = NULL. What a NULL filter means is decided by the procedure.
        If accountid.HasValue Then
            database.AddParameter(command, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            database.AddParameter(command, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If documenttypeid.HasValue Then
            database.AddParameter(command, "@documentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, documenttypeid)
        Else
            database.AddParameter(command, "@documentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        database.AddParameter(command, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        command.Parameters("@Return_Query").Size = 4000
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' After the run, the same three outputs are copied back as in the other document
            ' procedures, in the order return_value, return_query, error.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@Return_Query")) Then
                return_query = CType(database.GetParameterValue(command, "@Return_Query"), String)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    Public Shared Function [Pr_c_NPAUpdateAccountSetting](ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_npacalculationdate As Date?, ByVal p_accountidfrom As Int32?, ByVal p_accountidupto As Int32?, ByVal p_clearexistingentries As Boolean?, ByVal p_xml As String, ByVal p_executenonnpaupdate As Boolean?, ByVal p_enteredby As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_c_NPAUpdateAccountSetting(Nothing, return_value, p_accountheadid, p_npacalculationdate, p_accountidfrom, p_accountidupto, p_clearexistingentries, p_xml, p_executenonnpaupdate, p_enteredby, [error], debug, Nothing)
    End Function
    Public Shared Function [Pr_c_NPAUpdateAccountSetting](ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_npacalculationdate As Date?, ByVal p_accountidfrom As Int32?, ByVal p_accountidupto As Int32?, ByVal p_clearexistingentries As Boolean?, ByVal p_xml As String, ByVal p_executenonnpaupdate As Boolean?, ByVal p_enteredby As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_c_NPAUpdateAccountSetting(Nothing, return_value, p_accountheadid, p_npacalculationdate, p_accountidfrom, p_accountidupto, p_clearexistingentries, p_xml, p_executenonnpaupdate, p_enteredby, [error], debug, connectionStringName)
    End Function
    Public Shared Function [Pr_c_NPAUpdateAccountSetting](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_npacalculationdate As Date?, ByVal p_accountidfrom As Int32?, ByVal p_accountidupto As Int32?, ByVal p_clearexistingentries As Boolean?, ByVal p_xml As String, ByVal p_executenonnpaupdate As Boolean?, ByVal p_enteredby As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_c_NPAUpdateAccountSetting(transaction, return_value, p_accountheadid, p_npacalculationdate, p_accountidfrom, p_accountidupto, p_clearexistingentries, p_xml, p_executenonnpaupdate, p_enteredby, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' In this full overload, each empty nullable argument is mapped to DBNull, and p_xml is mapped
    ''' the same way when it is Nothing. The returned DataSet holds whatever result sets the
    ''' procedure produces.
    ''' </summary>
    Public Shared Function [Pr_c_NPAUpdateAccountSetting](ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_accountheadid As Int32?, ByVal p_npacalculationdate As Date?, ByVal p_accountidfrom As Int32?, ByVal p_accountidupto As Int32?, ByVal p_clearexistingentries As Boolean?, ByVal p_xml As String, ByVal p_executenonnpaupdate As Boolean?, ByVal p_enteredby As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim database As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            database = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = database.GetStoredProcCommand("Pr_c_NPAUpdateAccountSetting")
        database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            database.AddParameter(command, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' A Date? is sent as DbType.DateTime. An empty value becomes SQL NULL, so the procedure
        ' gets no calculation date rather than a default such as Date.MinValue.
        If p_npacalculationdate.HasValue Then
            database.AddParameter(command, "@p_NPACalculationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_npacalculationdate)
        Else
            database.AddParameter(command, "@p_NPACalculationDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The account range is passed as two independent bounds, and either or both may be NULL.
        ' This method does not compare them, so any ordering rule between from and upto is left to
        ' the procedure.
        If p_accountidfrom.HasValue Then
            database.AddParameter(command, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidfrom)
        Else
            database.AddParameter(command, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountidupto.HasValue Then
            database.AddParameter(command, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidupto)
        Else
            database.AddParameter(command, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The two Boolean? flags follow the same rule. An empty value is sent as NULL, which the
        ' procedure may treat differently from False.
        If p_clearexistingentries.HasValue Then
            database.AddParameter(command, "@p_ClearExistingEntries", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_clearexistingentries)
        Else
            database.AddParameter(command, "@p_ClearExistingEntries", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' p_xml is a reference type, so the test is for Nothing rather than HasValue. An empty
        ' string is not Nothing, so it is sent as an empty string, not NULL.
        If Not p_xml Is Nothing Then
            database.AddParameter(command, "@p_Xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_xml)
        Else
            database.AddParameter(command, "@p_Xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The Size is applied whether the value is text or DBNull. With SqlClient, an input string
        ' longer than Size is shortened to 8000 characters before it is sent.
        command.Parameters("@p_Xml").Size = 8000
        If p_executenonnpaupdate.HasValue Then
            database.AddParameter(command, "@p_ExecuteNonNPAUpdate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_executenonnpaupdate)
        Else
            database.AddParameter(command, "@p_ExecuteNonNPAUpdate", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_enteredby.HasValue Then
            database.AddParameter(command, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
        Else
            database.AddParameter(command, "@p_EnteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is the only string output here and keeps the same 4000-character size as in the
        ' other procedures.
        database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = database.ExecuteDataSet(command)
            Else
                ds = database.ExecuteDataSet(command, transaction)
            End If

            ' Only return_value and error are copied back, because this procedure has no
            ' query-text output.
            If Not IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
            End If

            If Not IsDBNull(database.GetParameterValue(command, "@error")) Then
                [error] = CType(database.GetParameterValue(command, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The Pr_cl_GetBranchesByLotNumber overloads pass Nothing for the transaction and the
    ''' connection-string name, so the call runs on its own connection with the default connection
    ''' string. p_clearinglotid is handed on unchanged.
    ''' </summary>
    Public Shared Function [Pr_cl_GetBranchesByLotNumber](ByRef return_value As Int32?, ByVal p_clearinglotid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        Return Pr_cl_GetBranchesByLotNumber(Nothing, return_value, p_clearinglotid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' This makes a standalone call with a caller-chosen connection-string name; only the
    ''' transaction is filled in as Nothing.
    ''' </summary>
    Public Shared Function [Pr_cl_GetBranchesByLotNumber](ByRef return_value As Int32?, ByVal p_clearinglotid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_cl_GetBranchesByLotNumber(Nothing, return_value, p_clearinglotid, [error], debug, connectionStringName)
    End Function
#End Region
End Class
