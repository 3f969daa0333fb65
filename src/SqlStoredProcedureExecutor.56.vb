' Wraps SQL Server stored procedures as shared functions that each build a command, bind typed
' parameters, run it and return the procedure's result sets as a DataSet. For each procedure, the
' shorter overloads only supply a Nothing transaction or a Nothing connection-string name and
' forward to the longest overload, which does the work. That worker picks a configured database
' and adds the return-value parameter first. It then adds the inputs, sending missing nullable
' values as DBNull, and sizes any string outputs before executing. Afterwards it copies non-NULL
' output and return values into the caller's ByRef arguments, and it closes the connection only
' when no caller transaction was given. Those copies assign Object results straight into typed
' variables, which compiles only under Option Strict Off.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports Pelravia.Common
Imports Pelravia.Common.ExceptionHandler
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Common.Utility
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_b_GetSumPLSumIncome with an optional date range and an optional debug flag. Rows
    ''' come back in the DataSet, while return_value and error are updated in place.
    ''' </summary>
    Public Shared Function pr_b_GetSumPLSumIncome(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of DateTime), ByVal p_todate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' A Nothing or empty name falls back to the configured default, so Nothing and "" behave
        ' the same. Any other value is looked up by that name in configuration.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetSumPLSumIncome")


        ' The return status parameter is added first. With ReturnValue direction the incoming
        ' return_value is not sent to the server; only the value read back after execution
        ' matters.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing date is sent as DBNull.Value, an explicit SQL NULL. A parameter whose Value is
        ' Nothing counts as not supplied, so the procedure would use its default or fail instead.
        ' For example, p_fromdate = Nothing with p_todate set sends NULL for the lower bound and a
        ' real upper bound.
        If (p_fromdate.HasValue) Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        If (p_todate.HasValue) Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' InputOutput direction: the caller's current error text is sent in, and the procedure may
        ' replace it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output strings need a nonzero Size. A value of 4000 caps the text read
        ' back, so a longer message from the procedure returns cut to 4000 characters.
        dbCommand.Parameters("@error").Size = 4000


        ' Same rule as the dates: Nothing becomes an explicit NULL rather than an omitted
        ' parameter.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and applies only to this command.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            ' Without a transaction, the Database object opens and manages its own connection.
            ' With one, the command runs on the transaction's connection, so it sees and joins the
            ' caller's uncommitted work.
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are copied back only when they are not NULL, so a NULL leaves the
            ' caller's ByRef value unchanged. The Object result converts implicitly to Nullable(Of
            ' Int32).
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' Same NULL rule for the error text: the caller's string is replaced only by a
            ' non-NULL value.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If


            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when this call owns it. With a transaction, the
            ' connection belongs to the caller and must stay open for later commands and for the
            ' commit or rollback. The Nothing and State checks keep this block from failing when
            ' there is no open connection to close.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Convenience overload: no transaction and the default connection-string name.
    ''' </summary>
    Public Shared Function pr_b_GetUnpassedAccountStatusLog(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32)) As DataSet
        Dim returnDataSet As DataSet = pr_b_GetUnpassedAccountStatusLog(Nothing, return_value, p_userid, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Uses the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function pr_b_GetUnpassedAccountStatusLog(ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_b_GetUnpassedAccountStatusLog(Nothing, return_value, p_userid, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The default name only builds the Database object, and
    ''' execution uses the transaction's own connection.
    ''' </summary>
    Public Shared Function pr_b_GetUnpassedAccountStatusLog(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32)) As DataSet
        Dim returnDataSet As DataSet = pr_b_GetUnpassedAccountStatusLog(transaction, return_value, p_userid, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs pr_b_GetUnpassedAccountStatusLog for one user id, or for NULL when p_userid is Nothing.
    ''' This procedure has no error or debug parameters, so only the return status is read back
    ''' besides the DataSet.
    ''' </summary>
    Public Shared Function pr_b_GetUnpassedAccountStatusLog(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_userid As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetUnpassedAccountStatusLog")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing becomes DBNull.Value, so the procedure receives an explicit NULL rather than
        ' treating @p_UserId as omitted.
        If (p_userid.HasValue) Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Only the return status is copied back; a NULL leaves return_value as the caller
            ' passed it.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other workers: a caller's transaction keeps its
            ' connection open.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Convenience overload: no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_b_GetWorkingDate(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_GetWorkingDate(Nothing, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Uses the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function pr_b_GetWorkingDate(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_b_GetWorkingDate(Nothing, return_value, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction connection, using the default name only to build the
    ''' Database object.
    ''' </summary>
    Public Shared Function pr_b_GetWorkingDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_GetWorkingDate(transaction, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs pr_b_GetWorkingDate, which takes only error and debug parameters. Apart from the return
    ''' status and error text, its results arrive only in the DataSet.
    ''' </summary>
    Public Shared Function pr_b_GetWorkingDate(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_GetWorkingDate")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' This procedure's parameters are spelled @Error and @Debug. The Size assignment and the
        ' GetParameterValue call below use the same spelling as this AddParameter call and must
        ' stay matched with it.
        db.AddParameter(dbCommand, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@Error").Size = 4000


        ' Nothing becomes DBNull.Value here too, rather than an omitted @Debug.
        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' The error text replaces the caller's string only when the procedure leaves a
            ' non-NULL value.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@Error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@Error")
            End If


            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction was given.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Convenience overload: no transaction and the default connection string. The lock flag,
    ''' message and error text still come back through the ByRef arguments.
    ''' </summary>
    Public Shared Function pr_b_IsAccountLocked(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_out_islocked As Nullable(Of Boolean), ByRef p_out_message As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsAccountLocked(Nothing, return_value, p_accountid, p_orgelementid, p_out_islocked, p_out_message, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Uses the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function pr_b_IsAccountLocked(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_out_islocked As Nullable(Of Boolean), ByRef p_out_message As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsAccountLocked(Nothing, return_value, p_accountid, p_orgelementid, p_out_islocked, p_out_message, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction connection, using the default name only to build the
    ''' Database object.
    ''' </summary>
    Public Shared Function pr_b_IsAccountLocked(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_out_islocked As Nullable(Of Boolean), ByRef p_out_message As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsAccountLocked(transaction, return_value, p_accountid, p_orgelementid, p_out_islocked, p_out_message, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs pr_b_IsAccountLocked for an account and an org element. Besides the DataSet, return
    ''' status and error text, it returns a lock flag and a message through ByRef arguments.
    ''' </summary>
    Public Shared Function pr_b_IsAccountLocked(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByRef p_out_islocked As Nullable(Of Boolean), ByRef p_out_message As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_IsAccountLocked")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_accountid.HasValue) Then
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(dbCommand, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' A Nothing id is sent as an explicit NULL, matching @p_accountId above.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Unlike the input-only parameters, p_out_islocked is passed in as it is, with no HasValue
        ' branch that turns Nothing into DBNull.
        db.AddParameter(dbCommand, "@p_out_IsLocked", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_islocked)

        db.AddParameter(dbCommand, "@p_out_Message", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_message)
        ' A Size of 1000 bounds the message read back. For example, a 1200-character message
        ' returns only its first 1000 characters.
        dbCommand.Parameters("@p_out_Message").Size = 1000

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The error text gets its own 4000-character bound, separate from the message's 1000.
        dbCommand.Parameters("@error").Size = 4000


        If (debug.HasValue) Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' Each output is copied on its own. For example, if the procedure sets @p_out_IsLocked
            ' to 1 but leaves @p_out_Message NULL, p_out_islocked becomes True and p_out_message
            ' keeps whatever the caller passed in.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_IsLocked"))) Then
                p_out_islocked = db.GetParameterValue(dbCommand, "@p_out_IsLocked")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@p_out_Message"))) Then
                p_out_message = db.GetParameterValue(dbCommand, "@p_out_Message")
            End If

            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If


            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection stays open when a caller transaction was given.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Convenience overload: no transaction and the default connection string. The existence answer
    ''' comes back in isexists.
    ''' </summary>
    Public Shared Function pr_b_IsCodeInDocumentType(ByRef return_value As Nullable(Of Int32), ByVal p_code As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsCodeInDocumentType(Nothing, return_value, p_code, p_documenttypeid, isexists, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Uses the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function pr_b_IsCodeInDocumentType(ByRef return_value As Nullable(Of Int32), ByVal p_code As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsCodeInDocumentType(Nothing, return_value, p_code, p_documenttypeid, isexists, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction connection, using the default name only to build the
    ''' Database object.
    ''' </summary>
    Public Shared Function pr_b_IsCodeInDocumentType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_code As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsCodeInDocumentType(transaction, return_value, p_code, p_documenttypeid, isexists, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs pr_b_IsCodeInDocumentType for a code and a document type. The answer comes back through
    ''' isexists, alongside the DataSet and return status.
    ''' </summary>
    Public Shared Function pr_b_IsCodeInDocumentType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_code As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_IsCodeInDocumentType")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Only Nothing becomes NULL. An empty string is sent as an empty string, so "" and Nothing
        ' reach the procedure as different values.
        If (p_code IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_Code", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_code)
        Else
            db.AddParameter(dbCommand, "@p_Code", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after either branch, so it applies to both. An input longer than 30
        ' characters is truncated before it is sent; for example, a 35-character code is checked
        ' as its first 30 characters.
        dbCommand.Parameters("@p_Code").Size = 30

        If (p_documenttypeid.HasValue) Then
            db.AddParameter(dbCommand, "@p_documentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_documenttypeid)
        Else
            db.AddParameter(dbCommand, "@p_documentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' isexists is both sent and read back, and it is added without the Nothing-to-DBNull step
        ' used for the inputs.
        db.AddParameter(dbCommand, "@isExists", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, isexists)

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' isexists is replaced only when the procedure sets a non-NULL value. If the procedure
            ' sets it to 0, isexists becomes False; if it leaves it NULL, isexists keeps the
            ' caller's value.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@isExists"))) Then
                isexists = db.GetParameterValue(dbCommand, "@isExists")
            End If


            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Convenience overload: no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_b_IsNameInDocumentType(ByRef return_value As Nullable(Of Int32), ByVal p_name As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsNameInDocumentType(Nothing, return_value, p_name, p_documenttypeid, isexists, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Uses the named connection string, with no transaction.
    ''' </summary>
    Public Shared Function pr_b_IsNameInDocumentType(ByRef return_value As Nullable(Of Int32), ByVal p_name As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsNameInDocumentType(Nothing, return_value, p_name, p_documenttypeid, isexists, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Runs on the caller's transaction connection, using the default name only to build the
    ''' Database object.
    ''' </summary>
    Public Shared Function pr_b_IsNameInDocumentType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_name As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_IsNameInDocumentType(transaction, return_value, p_name, p_documenttypeid, isexists, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Same flow as pr_b_IsCodeInDocumentType, but checks a name, which is allowed a longer input
    ''' before truncation.
    ''' </summary>
    Public Shared Function pr_b_IsNameInDocumentType(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_name As String, ByVal p_documenttypeid As Nullable(Of Int32), ByRef isexists As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_b_IsNameInDocumentType")


        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)


        ' Only Nothing becomes NULL; an empty name is sent as an empty string.
        If (p_name IsNot Nothing) Then
            db.AddParameter(dbCommand, "@p_Name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_name)
        Else
            db.AddParameter(dbCommand, "@p_Name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Longer names are truncated to 100 characters before sending. For example, a
        ' 120-character name is checked as its first 100.
        dbCommand.Parameters("@p_Name").Size = 100

        If (p_documenttypeid.HasValue) Then
            db.AddParameter(dbCommand, "@p_documentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_documenttypeid)
        Else
            db.AddParameter(dbCommand, "@p_documentTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@isExists", DbType.Boolean, ParameterDirection.InputOutput, "", DataRowVersion.Current, isexists)

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnDataSet As DataSet
            If (transaction Is Nothing) Then
                returnDataSet = db.ExecuteDataSet(dbCommand)
            Else
                returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If

            ' A NULL answer leaves isexists as the caller passed it.
            If (Not IsDBNull(db.GetParameterValue(dbCommand, "@isExists"))) Then
                isexists = db.GetParameterValue(dbCommand, "@isExists")
            End If


            Return returnDataSet

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call opened it, that is, when no transaction
            ' was given.
            If (transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Forwards to the five-argument overload with no transaction and no connection-string name, so
    ''' the configured default is used.
    ''' </summary>
    Public Shared Function pr_b_LoadExtCounter(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_LoadExtCounter(Nothing, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with the given connection-string name and no transaction.
    ''' </summary>
    Public Shared Function pr_b_LoadExtCounter(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnDataSet As DataSet = pr_b_LoadExtCounter(Nothing, return_value, [error], debug, connectionStringName)
        Return returnDataSet
    End Function

    ''' <summary>
    ''' Forwards with the caller's transaction and no connection-string name.
    ''' </summary>
    Public Shared Function pr_b_LoadExtCounter(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Dim returnDataSet As DataSet = pr_b_LoadExtCounter(transaction, return_value, [error], debug, Nothing)
        Return returnDataSet
    End Function


End Class
