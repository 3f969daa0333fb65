Imports System
Imports System.Data
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeId" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeId". </param>
        '''<param name="loancaseid">This parameter specifies input parameter LoancaseId of DbType Int32 for the stored procedure pr_p_GetSchemeId.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeId". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeId. </param>        
        Public Shared Function pr_p_GetSchemeId(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal loancaseid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Runs pr_p_GetSchemeId and returns every result set it produces as one DataSet.
            ' return_value and [error] are written back only when the procedure leaves them
            ' non-null. With a transaction the command joins it and its connection stays open.
            ' Without one, an open command connection is closed on the way out, whether execution
            ' succeeded or threw.
            Dim db As Database
            ' A null or empty name falls back to the configured default connection string. Any
            ' other name is used exactly as given, with no check here that it exists.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If
            Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSchemeId")
            ' Parameters are matched to the procedure by name, so each name below must match the
            ' procedure's own. A ReturnValue parameter carries nothing in, so whatever
            ' return_value holds now is not sent. The procedure's RETURN status replaces it after
            ' execution.
            db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            If loancaseid.HasValue Then
                db.AddParameter(dbCommand, "@LoancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, loancaseid)
            Else
                ' An empty Nullable boxes to Nothing, and SqlClient treats a parameter whose value
                ' is Nothing as not supplied rather than as NULL. The procedure would then use its
                ' default or fail for a missing argument, so DBNull.Value is passed to send a real
                ' NULL.
                db.AddParameter(dbCommand, "@LoancaseId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' InputOutput, so the caller's current [error] value is sent to the procedure as well
            ' as read back.
            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' Variable-length output parameters need an explicit Size, or the provider rejects the
            ' command before it runs. At 4000 with AnsiString (varchar), any message longer than
            ' 4000 characters is cut off, and characters outside the database code page may not
            ' survive the round trip.
            dbCommand.Parameters("@error").Size = 4000
            If debug.HasValue Then
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                ' Every call uses the configured timeout; in ADO.NET a value of 0 means wait
                ' without limit.
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As System.Data.DataSet

                ' With no transaction the block opens and manages its own connection. With one,
                ' the command runs on the transaction's connection, so its work commits or rolls
                ' back together with the caller's other statements.
                If (transaction Is Nothing) Then
                    dataSetValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If


                ' Output and return values are filled in only after every result set has been
                ' read. ExecuteDataSet reads them all before returning, so the values are ready
                ' here. A reader-based call would need its reader closed before these lookups.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                    ' A NULL status leaves return_value as the caller passed it in, without
                    ' clearing it. A non-null status such as RETURN 0 gives return_value.HasValue
                    ' = True with Value = 0.
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If
                ' The caller's [error] was sent in as the input half of this parameter. If the
                ' procedure never assigns @error, that same text comes back. If it sets @error to
                ' NULL, the ByRef variable keeps its old value, so a message from an earlier call
                ' can persist unless the caller resets [error] first.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetValue
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is closed only when no transaction was supplied. A transaction's
                ' connection must stay open so the caller can still commit or roll back, and
                ' closing it here would end that transaction.
                If (transaction Is Nothing) Then
                    ' Checked for Nothing and Open because the command may never have been given a
                    ' connection, or the block may already have closed it. Closing an unopened
                    ' connection is not attempted.
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeIdformSchemePurposeid" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeIdformSchemePurposeid.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeIdformSchemePurposeid. </param>        
        Public Shared Function pr_p_GetSchemeIdformSchemePurposeid(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Same flow as pr_p_GetSchemeId, keyed by @schemePurposeId instead of a loan case. The
            ' DataSet holds whatever the procedure selects; return_value and [error] follow the
            ' same write-back rule.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If
            Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSchemeIdformSchemePurposeid")
            db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' A missing schemepurposeid is sent as an explicit NULL, not omitted, so the procedure
            ' decides what a NULL purpose means.
            If schemepurposeid.HasValue Then
                db.AddParameter(dbCommand, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
            Else
                db.AddParameter(dbCommand, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' Without this Size the @error output cannot be returned. Messages longer than 4000
            ' characters come back truncated.
            dbCommand.Parameters("@error").Size = 4000
            If debug.HasValue Then
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As System.Data.DataSet

                If (transaction Is Nothing) Then
                    dataSetValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If


                ' Read only after ExecuteDataSet has consumed every result set. A NULL status
                ' leaves the caller's return_value unchanged.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetValue
            Catch ex As Exception
                Throw ex
            Finally
                ' A caller-supplied transaction keeps its connection open; only the no-transaction
                ' path closes it.
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeIdformSchemePurposeid" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeIdformSchemePurposeid.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeIdformSchemePurposeid. </param>        
        Public Shared Function pr_p_GetSchemeIdformSchemePurposeid(ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' No transaction and the default connection string, so the call runs on its own
            ' connection, which is released afterwards.
            Return (pr_p_GetSchemeIdformSchemePurposeid(DirectCast(Nothing, DbTransaction), return_value, schemepurposeid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeIdformSchemePurposeid" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeIdformSchemePurposeid.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeIdformSchemePurposeid. </param>        
        Public Shared Function pr_p_GetSchemeIdformSchemePurposeid(ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Named connection without a transaction. A null or empty name still falls back to the
            ' default connection string.
            Return (pr_p_GetSchemeIdformSchemePurposeid(DirectCast(Nothing, DbTransaction), return_value, schemepurposeid, [error], debug, connectionStringName))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeIdformSchemePurposeid" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeIdformSchemePurposeid.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeIdformSchemePurposeid". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeIdformSchemePurposeid. </param>
        Public Shared Function pr_p_GetSchemeIdformSchemePurposeid(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' Joins the caller's transaction. The connection string name is passed as Nothing, and
            ' the transaction's own connection is the one actually used and left open.
            Return (pr_p_GetSchemeIdformSchemePurposeid(transaction, return_value, schemepurposeid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeName" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeName.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeName. </param>        
        Public Shared Function pr_p_GetSchemeName(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Same flow as the scheme id lookups, keyed by @schemePurposeId. Status and error text
            ' are written back only when non-null.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If
            Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSchemeName")
            db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' An empty schemepurposeid goes to the procedure as an explicit NULL rather than as an
            ' omitted argument.
            If schemepurposeid.HasValue Then
                db.AddParameter(dbCommand, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, schemepurposeid)
            Else
                db.AddParameter(dbCommand, "@schemePurposeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' The output text is capped at 4000 varchar characters; anything beyond that is lost.
            dbCommand.Parameters("@error").Size = 4000
            If debug.HasValue Then
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As System.Data.DataSet

                If (transaction Is Nothing) Then
                    dataSetValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If


                ' Only non-null values overwrite return_value and [error]. Callers reusing
                ' variables across calls should reset them first.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetValue
            Catch ex As Exception
                Throw ex
            Finally
                ' The connection is left open when it belongs to the caller's transaction.
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeName" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeName.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeName. </param>        
        Public Shared Function pr_p_GetSchemeName(ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' No transaction, default connection string; the connection is closed when the call
            ' ends.
            Return (pr_p_GetSchemeName(DirectCast(Nothing, DbTransaction), return_value, schemepurposeid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeName" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeName.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeName. </param>        
        Public Shared Function pr_p_GetSchemeName(ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Named connection without a transaction; null or empty falls back to the default.
            Return (pr_p_GetSchemeName(DirectCast(Nothing, DbTransaction), return_value, schemepurposeid, [error], debug, connectionStringName))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSchemeName" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="schemepurposeid">This parameter specifies input parameter schemePurposeId of DbType Int32 for the stored procedure pr_p_GetSchemeName.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSchemeName". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSchemeName. </param>
        Public Shared Function pr_p_GetSchemeName(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal schemepurposeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' Runs inside the caller's transaction, which keeps its connection open after the
            ' call.
            Return (pr_p_GetSchemeName(transaction, return_value, schemepurposeid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSearchQueryForCommittee" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="orgelementtypeid">This parameter specifies input parameter orgElementTypeId of DbType Int32 for the stored procedure pr_p_GetSearchQueryForCommittee.</param>
        '''<param name="return_query">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSearchQueryForCommittee. </param>        
        Public Shared Function pr_p_GetSearchQueryForCommittee(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' No transaction, default connection string. return_query and [error] are both
            ' InputOutput, so their current values are sent in.
            Return (pr_p_GetSearchQueryForCommittee(DirectCast(Nothing, DbTransaction), return_value, orgelementtypeid, return_query, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSearchQueryForCommittee" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="orgelementtypeid">This parameter specifies input parameter orgElementTypeId of DbType Int32 for the stored procedure pr_p_GetSearchQueryForCommittee.</param>
        '''<param name="return_query">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSearchQueryForCommittee. </param>        
        Public Shared Function pr_p_GetSearchQueryForCommittee(ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Named connection without a transaction; null or empty falls back to the default.
            Return (pr_p_GetSearchQueryForCommittee(DirectCast(Nothing, DbTransaction), return_value, orgelementtypeid, return_query, [error], debug, connectionStringName))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSearchQueryForCommittee" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="orgelementtypeid">This parameter specifies input parameter orgElementTypeId of DbType Int32 for the stored procedure pr_p_GetSearchQueryForCommittee.</param>
        '''<param name="return_query">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSearchQueryForCommittee. </param>
        Public Shared Function pr_p_GetSearchQueryForCommittee(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' Joins the caller's transaction; the connection string name is passed as Nothing.
            Return (pr_p_GetSearchQueryForCommittee(transaction, return_value, orgelementtypeid, return_query, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSearchQueryForCommittee" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="orgelementtypeid">This parameter specifies input parameter orgElementTypeId of DbType Int32 for the stored procedure pr_p_GetSearchQueryForCommittee.</param>
        '''<param name="return_query">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSearchQueryForCommittee". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSearchQueryForCommittee. </param>
        Public Shared Function pr_p_GetSearchQueryForCommittee(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal orgelementtypeid As System.Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Same flow as the other lookups, plus a second InputOutput text parameter,
            ' @Return_Query, that carries back the query text. return_value, return_query and
            ' [error] are each written back only when the procedure leaves them non-null.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If
            Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSearchQueryForCommittee")
            db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' An empty orgelementtypeid is sent as an explicit NULL, not left to the procedure's
            ' default.
            If orgelementtypeid.HasValue Then
                db.AddParameter(dbCommand, "@orgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, orgelementtypeid)
            Else
                db.AddParameter(dbCommand, "@orgElementTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            ' The query text comes back through this parameter, not as a result set. At Size 4000
            ' in varchar, a longer query is cut off at 4000 characters, which hands the caller
            ' incomplete SQL with no error raised here.
            db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
            dbCommand.Parameters("@Return_Query").Size = 4000
            ' Same 4000-character varchar cap as @Return_Query; a longer message is truncated.
            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            dbCommand.Parameters("@error").Size = 4000
            If debug.HasValue Then
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As System.Data.DataSet

                If (transaction Is Nothing) Then
                    dataSetValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If


                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If
                ' A NULL query leaves return_query as passed in. If it was Nothing before the call
                ' and is still Nothing after, the procedure produced no query.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query"))) Then
                    return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
                End If
                ' A NULL @error leaves the caller's [error] as it was.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetValue
            Catch ex As Exception
                Throw ex
            Finally
                ' The transaction's connection stays open for the caller; otherwise an open
                ' connection is closed here.
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetShareholders" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetShareholders.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetShareholders. </param>        
        Public Shared Function pr_p_GetShareholders(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Same flow as the scheme lookups, keyed by @p_applicantid, with the debug flag under
            ' the name @Debug.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If
            Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetShareholders")
            db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' An empty p_applicantid is passed as an explicit NULL; what the procedure returns for
            ' a NULL applicant is up to the procedure.
            If p_applicantid.HasValue Then
                db.AddParameter(dbCommand, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicantid)
            Else
                db.AddParameter(dbCommand, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' Without this Size the @error output cannot be returned. Text beyond 4000 characters
            ' is cut off.
            dbCommand.Parameters("@error").Size = 4000
            If debug.HasValue Then
                ' Named @Debug here rather than @debug as in the scheme and committee procedures.
                ' The name must match the procedure's parameter as the server resolves it.
                db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As System.Data.DataSet

                If (transaction Is Nothing) Then
                    dataSetValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If


                ' Read after all result sets are in the DataSet. NULL values leave return_value
                ' and [error] unchanged.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetValue
            Catch ex As Exception
                Throw ex
            Finally
                ' Only the no-transaction path closes the connection.
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetShareholders" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetShareholders.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetShareholders. </param>        
        Public Shared Function pr_p_GetShareholders(ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' No transaction, default connection string; the call uses and releases its own
            ' connection.
            Return (pr_p_GetShareholders(DirectCast(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetShareholders" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetShareholders.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetShareholders. </param>        
        Public Shared Function pr_p_GetShareholders(ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Named connection without a transaction; null or empty falls back to the default.
            Return (pr_p_GetShareholders(DirectCast(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, connectionStringName))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetShareholders" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetShareholders.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetShareholders". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetShareholders. </param>
        Public Shared Function pr_p_GetShareholders(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' Runs inside the caller's transaction; the connection string name is passed as
            ' Nothing.
            Return (pr_p_GetShareholders(transaction, return_value, p_applicantid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSocietyMembers" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetSocietyMembers.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSocietyMembers. </param>        
        Public Shared Function pr_p_GetSocietyMembers(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Same flow as pr_p_GetShareholders against pr_p_GetSocietyMembers, with the same
            ' @Debug spelling and the same write-back rules.
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)

            End If
            Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_p_GetSocietyMembers")
            db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' An empty p_applicantid goes through as an explicit NULL.
            If p_applicantid.HasValue Then
                db.AddParameter(dbCommand, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_applicantid)
            Else
                db.AddParameter(dbCommand, "@p_applicantid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' Output text is capped at 4000 varchar characters.
            dbCommand.Parameters("@error").Size = 4000
            If debug.HasValue Then
                ' Capital D, matching pr_p_GetShareholders; the scheme and committee procedures
                ' use @debug.
                db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
            End If

            Try
                dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
                Dim dataSetValue As System.Data.DataSet

                If (transaction Is Nothing) Then
                    dataSetValue = db.ExecuteDataSet(dbCommand)
                Else
                    dataSetValue = db.ExecuteDataSet(dbCommand, transaction)
                End If


                ' Only non-null outputs overwrite the caller's variables.
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                    return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
                End If
                If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                    [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
                End If
                Return dataSetValue
            Catch ex As Exception
                Throw ex
            Finally
                ' A supplied transaction keeps its connection open; otherwise an open connection
                ' is closed.
                If (transaction Is Nothing) Then
                    If ((Not (dbCommand.Connection) Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open)) Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End Try

        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSocietyMembers" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetSocietyMembers.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSocietyMembers. </param>        
        Public Shared Function pr_p_GetSocietyMembers(ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' No transaction, default connection string.
            Return (pr_p_GetSocietyMembers(DirectCast(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSocietyMembers" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetSocietyMembers.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSocietyMembers. </param>        
        Public Shared Function pr_p_GetSocietyMembers(ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Named connection without a transaction; null or empty falls back to the default.
            Return (pr_p_GetSocietyMembers(DirectCast(Nothing, DbTransaction), return_value, p_applicantid, [error], debug, connectionStringName))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSocietyMembers" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="p_applicantid">This parameter specifies input parameter p_applicantid of DbType Int32 for the stored procedure pr_p_GetSocietyMembers.</param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSocietyMembers". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSocietyMembers. </param>
        Public Shared Function pr_p_GetSocietyMembers(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_applicantid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' Joins the caller's transaction; the connection string name is passed as Nothing.
            Return (pr_p_GetSocietyMembers(transaction, return_value, p_applicantid, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSqlQuery" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSqlQuery". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSqlQuery". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSqlQuery. </param>        
        Public Shared Function pr_p_GetSqlQuery(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' pr_p_GetSqlQuery takes no lookup key, only the status, error and debug arguments.
            ' This overload passes Nothing for both the transaction and the connection string
            ' name, so the default connection is used and released afterwards.
            Return (pr_p_GetSqlQuery(DirectCast(Nothing, DbTransaction), return_value, [error], debug, DirectCast(Nothing, String)))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSqlQuery" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSqlQuery". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSqlQuery". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSqlQuery. </param>        
        Public Shared Function pr_p_GetSqlQuery(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean), ByVal connectionStringName As String) As System.Data.DataSet
            ' Named connection without a transaction; a null or empty name falls back to the
            ' default connection string.
            Return (pr_p_GetSqlQuery(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName))
        End Function

        '''<summary>
        '''This method uses the data access block to execute the "pr_p_GetSqlQuery" stored procedure with the 
        '''supplied input parameters and places any scalar results in managed OutParameters. 
        '''</summary>
        '''<param name="transaction">This is transcation object used in atomicity acress stored procedure call</param>
        '''<param name="return_value">This parameter specifies a return status value of type Int32. This value is set by stored procedure "pr_p_GetSqlQuery". </param>
        '''<param name="error">This parameter specifies a output value of type String. This value is set by stored procedure "pr_p_GetSqlQuery". </param>
        '''<param name="debug">This parameter specifies a input value of type Boolean for the stored procedure pr_p_GetSqlQuery. </param>
        Public Shared Function pr_p_GetSqlQuery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of System.Boolean)) As System.Data.DataSet
            ' Joins the caller's transaction, whose connection is left open for the caller to
            ' commit or roll back.
            Return (pr_p_GetSqlQuery(transaction, return_value, [error], debug, DirectCast(Nothing, String)))
        End Function

End Class
