' Wraps a set of stored procedures as shared functions on the partial SqlStoredProcedureExecutor
' class. Each procedure takes one integer key plus error and debug parameters, and each function
' returns the procedure's result sets as a DataSet. For each procedure, the shorter overloads pass
' Nothing for the transaction, the connection string name, or both, and forward to the longest
' overload, which is the only one that builds and runs the command. That overload resolves a
' Database through Enterprise Library's DatabaseFactory, adds parameters in a fixed order (return
' value, key, input-output strings, debug), and runs the command with or without the caller's
' transaction. It then copies non-NULL output values back into the ByRef arguments. Connection and
' timeout defaults come from ConfigManager, and a connection is closed here only when no
' transaction was supplied.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_p_GetApplicantBankInformation "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicantBankInformation
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @p_SchemeId int ,
    '            @error Varchar ,
    '            @Debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicantBankInformation(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_schemeid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A Database object is resolved on every call rather than held in a field, so calls
        ' through this class share no state with each other.
        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing and the empty string both count as no name given, so a caller passing either one
        ' gets the configured default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            ' The default name is read from ConfigManager at call time and must name a connection
            ' string that DatabaseFactory can resolve.
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            ' An explicit name lets one call target a different configured database without
            ' changing the default, provided the factory can resolve it.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Builds a command of stored-procedure type. The text must match the procedure's name
        ' exactly, and the parameters below are added to this command in order.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicantBankInformation")


        ' A ReturnValue parameter never sends its value to the server, so whatever return_value
        ' holds on entry is ignored and only the procedure's RETURN integer comes back.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' A Nullable without a value is sent as DBNull so the procedure sees SQL NULL. For
        ' example, p_schemeid = 12 sends 12, while Nothing sends NULL rather than 0.
        If (p_schemeid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_schemeid)
        Else
            db.AddParameter(dbCommand, "@p_SchemeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Because this parameter is input-output, the caller's current error text is sent in and
        ' can be replaced by whatever the procedure leaves in @error.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size is set after AddParameter because that call is not given one. A variable-length
        ' output parameter needs a size, and returned text longer than 4000 characters comes back
        ' cut to that length.
        dbCommand.Parameters("@error").Size = 4000


        ' The parameter is sent even when debug has no value, so the procedure's own default never
        ' applies and an explicit NULL goes instead; the header lists null as the default anyway.
        ' True sends 1, False sends 0.
        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' ds is only assigned and returned inside the Try, so a failed execution returns no
        ' DataSet and surfaces only as the exception.
        Dim ds As DataSet
        Try
            ' The timeout, in seconds, comes from ConfigManager and is set before execution. It
            ' applies to this command alone, and in ADO.NET a value of 0 means no limit.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' Without a transaction, the library manages the connection itself. With one, the
            ' command runs on the transaction's connection, so its work commits or rolls back with
            ' the caller's other commands.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are read only after ExecuteDataSet has filled the DataSet,
            ' because the provider fills them in once every result set has been read.
            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                ' Option Strict Off lets the Object convert implicitly to Nullable(Of Integer).
                ' For example, RETURN 0 sets return_value to 0, while DBNull skips this line and
                ' leaves the caller's value untouched.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' When the procedure leaves @error NULL, the ByRef [error] keeps the text the caller
            ' passed in, so an unchanged value is not proof that the procedure wrote it.
            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' Each result set of the procedure becomes one table, named Table, Table1 and so on in
            ' order. A procedure that selects nothing yields a DataSet with no tables.
            Return ds
        Catch ex As System.Exception
            ' Rethrows any failure. The output copies above run only after a successful execution,
            ' so the ByRef arguments keep their entry values when an exception escapes.
            Throw ex
        Finally

            ' This runs on success and on failure alike. A connection used by the caller's
            ' transaction is left open, because closing it would end that transaction before the
            ' caller commits or rolls back. The Nothing check covers a command that never received
            ' a connection.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region " pr_p_GetApplicantInDebtedLoanPurpose "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicantInDebtedLoanPurpose
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @applicantTypeId int ,
    '            @Return_Query Varchar ,
    '            @error Varchar ,
    '            @Debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicantInDebtedLoanPurpose(ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicanttypeid As Global.System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Shortest form: it passes no transaction and no connection name, so the default
        ' connection from ConfigManager is used and the full overload closes it afterwards.
        Return pr_p_GetApplicantInDebtedLoanPurpose(Nothing, return_value, applicanttypeid, return_query, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantInDebtedLoanPurpose(ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicanttypeid As Global.System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Runs outside any transaction against the named connection string. An empty name falls
        ' back to the default, just as Nothing does.
        Return pr_p_GetApplicantInDebtedLoanPurpose(Nothing, return_value, applicanttypeid, return_query, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetApplicantInDebtedLoanPurpose(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicanttypeid As Global.System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Runs inside the caller's transaction on the default connection name. The full overload
        ' never closes that connection, so the caller must commit or roll back and then release
        ' it.
        Return pr_p_GetApplicantInDebtedLoanPurpose(transaction, return_value, applicanttypeid, return_query, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Only this overload builds and runs the command. The other three differ only in which of
    ''' transaction and connectionStringName they pass as Nothing.
    ''' </summary>
    Public Shared Function pr_p_GetApplicantInDebtedLoanPurpose(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicanttypeid As Global.System.Nullable(Of Integer), ByRef return_query As String, ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicantInDebtedLoanPurpose")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' applicanttypeid follows the same Nothing-to-DBNull rule, so a missing type id reaches
        ' the procedure as NULL rather than 0.
        If (applicanttypeid.HasValue = True) Then
            db.AddParameter(dbCommand, "@applicantTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, applicanttypeid)
        Else
            db.AddParameter(dbCommand, "@applicantTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @Return_Query is the one extra input-output string in this procedure. As with @error,
        ' the caller's value is sent in and may be replaced by the procedure.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' It gets the same 4000-character size as @error, so any longer text the procedure writes
        ' to it comes back truncated.
        dbCommand.Parameters("@Return_Query").Size = 4000

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            ' return_query is overwritten only by a non-NULL value. On NULL, the caller's input
            ' string survives, just as with [error] below.
            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) = False) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If


            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The DataSet is returned only after all three ByRef outputs have been copied, so each
            ' one holds either a value from this execution or the caller's own input.
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region " pr_p_GetApplicantIndebted "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicantIndebted
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @p_applicantid int ,
    '            @error Varchar ,
    '            @Debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicantIndebted(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Delegates with both transaction and connection name left as Nothing, so all the work
        ' happens in the six-argument overload below.
        Return pr_p_GetApplicantIndebted(Nothing, return_value, p_applicantid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantIndebted(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetApplicantIndebted(Nothing, return_value, p_applicantid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetApplicantIndebted(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        Return pr_p_GetApplicantIndebted(transaction, return_value, p_applicantid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' This is the only overload for this procedure that talks to the database. The caller chooses
    ''' both the connection name and whether to join a transaction.
    ''' </summary>
    Public Shared Function pr_p_GetApplicantIndebted(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicantIndebted")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Both branches add the parameter under the same name and type, so the procedure always
        ' receives @p_applicantid, either as a value or as NULL.
        If (p_applicantid.HasValue = True) Then
            db.AddParameter(dbCommand, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicantid)
        Else
            db.AddParameter(dbCommand, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Int32 and Boolean are fixed-length, so only this string parameter needs an explicit
        ' size.
        dbCommand.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet
        Try
            ' Because this assignment sits inside the Try, a failure while reading the timeout
            ' setting still passes through the Finally block.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                ' For example, a procedure ending in RETURN -1 sets return_value to -1 here. Such
                ' a procedure does not raise an exception, so callers must check this value and
                ' [error] themselves.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally

            ' Ownership rule: without a transaction, the connection is closed if it is still open;
            ' with one, the connection is left for the caller.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region " pr_p_GetApplicantMarketCode "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicantMarketCode
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @applicantId int ,
    '            @error Varchar ,
    '            @debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicantMarketCode(ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Forwards with no transaction and no connection name, which selects the default
        ' connection and closes it after the call.
        Return pr_p_GetApplicantMarketCode(Nothing, return_value, applicantid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantMarketCode(ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' With only a connection name, the call runs outside any transaction on that database, and
        ' the full overload closes the connection when done.
        Return pr_p_GetApplicantMarketCode(Nothing, return_value, applicantid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetApplicantMarketCode(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' With only a transaction, the Database still comes from the default connection name while
        ' the command itself runs on the transaction's own connection.
        Return pr_p_GetApplicantMarketCode(transaction, return_value, applicantid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantMarketCode(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal applicantid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicantMarketCode")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If (applicantid.HasValue = True) Then
            db.AddParameter(dbCommand, "@applicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, applicantid)
        Else
            db.AddParameter(dbCommand, "@applicantId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            ' The name is sent as @debug in lower case, as this procedure's header lists it, while
            ' the earlier procedures use @Debug. The string goes to the provider unchanged.
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                ' The procedure's RETURN value is copied only when it is not NULL, which the
                ' IsDBNull test above checks first.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region " pr_p_GetApplicantName "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicantName
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @loancaseId int ,
    '            @error Varchar ,
    '            @debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicantName(ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Takes a loancaseid key and forwards with no transaction and the default connection.
        Return pr_p_GetApplicantName(Nothing, return_value, loancaseid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantName(ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_p_GetApplicantName(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetApplicantName(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Passing a transaction keeps this read inside the caller's unit of work, so it sees rows
        ' the caller has written there but not yet committed.
        Return pr_p_GetApplicantName(transaction, return_value, loancaseid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantName(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicantName")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If (loancaseid.HasValue = True) Then
            ' loancaseid = 42 is sent as 42, and Nothing is sent as DBNull, leaving the procedure
            ' to decide what a NULL case id returns.
            db.AddParameter(dbCommand, "@loancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
        Else
            db.AddParameter(dbCommand, "@loancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet
        Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                ' The CType to String works because a non-NULL varchar output arrives as a String
                ' object; the IsDBNull check has already filtered out NULL.
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally

            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region " pr_p_GetApplicantType "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicantType
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @p_ApplicantTypeId int ,
    '            @error Varchar ,
    '            @debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicantType(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicanttypeid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Default connection, no transaction: both trailing arguments to the full overload are
        ' Nothing.
        Return pr_p_GetApplicantType(Nothing, return_value, p_applicanttypeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantType(ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicanttypeid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The connection name passes through unchanged, with no transaction.
        Return pr_p_GetApplicantType(Nothing, return_value, p_applicanttypeid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetApplicantType(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicanttypeid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' The transaction passes through, and Nothing for the name means the default connection
        ' from ConfigManager.
        Return pr_p_GetApplicantType(transaction, return_value, p_applicanttypeid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicantType(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal p_applicanttypeid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Global.Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetApplicantType")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        If (p_applicanttypeid.HasValue = True) Then
            ' For example, p_applicanttypeid = 3 sends 3, while Nothing sends NULL. The parameter
            ' is added in both cases, so the procedure always receives it.
            db.AddParameter(dbCommand, "@p_ApplicantTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicanttypeid)
        Else
            db.AddParameter(dbCommand, "@p_ApplicantTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Same 4000-character limit as the other error outputs; longer procedure messages are
        ' truncated.
        dbCommand.Parameters("@error").Size = 4000


        If (debug.HasValue = True) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim ds As DataSet
        Try
            ' Set before execution, since a timeout changed after the command has run has no
            ' effect on that run.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) = False) Then
                ' The return value is copied only when it is not NULL, so a caller that passed
                ' Nothing may still see Nothing if no integer came back.
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If


            If (Global.Microsoft.VisualBasic.Information.IsDBNull(db.GetParameterValue(dbCommand, "@error")) = False) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            ' The DataSet goes back to the caller unchanged, with table and column names taken
            ' straight from the procedure's result sets.
            Return ds
        Catch ex As System.Exception
            Throw ex
        Finally

            ' The connection is closed only when this method ran without a transaction; a
            ' transaction's connection stays open for the caller.
            If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

#End Region
#Region " pr_p_GetApplicationForm "

    '-----------------------------------------------------
    ' will be used to call stored proc : pr_p_GetApplicationForm
    ' Parameters : 
    '            @RETURN_VALUE Int ,
    '            @loancaseId int ,
    '            @error Varchar ,
    '            @debug bit = null
    '-----------------------------------------------------

    Public Shared Function pr_p_GetApplicationForm(ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' Both trailing arguments to the six-argument overload are Nothing, leaving the choice of
        ' transaction and connection to that overload.
        Return pr_p_GetApplicationForm(Nothing, return_value, loancaseid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_p_GetApplicationForm(ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' The connection name passes through unchanged, with Nothing for the transaction.
        Return pr_p_GetApplicationForm(Nothing, return_value, loancaseid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_p_GetApplicationForm(ByVal transaction As DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), ByVal loancaseid As Global.System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As Global.System.Nullable(Of Boolean)) As DataSet

        ' The transaction passes through, with Nothing for the connection string name.
        Return pr_p_GetApplicationForm(transaction, return_value, loancaseid, [error], debug, Nothing)
    End Function

#End Region
End Class
