' Wraps several SQL Server stored procedures as shared functions that each build a parameterised
' command, run it, and return every result set the procedure produces as a DataSet. For each
' procedure, the shorter overloads fill in a missing transaction or connection-string name with
' Nothing and pass everything on to the longest overload, which does the work. That worker
' resolves a Database through the Enterprise Library factory and adds parameters: a return-value
' slot, the procedure's inputs (with empty nullables sent as DBNull), an in-out error text and a
' debug flag. It then executes the command on its own or inside the caller's transaction, copies
' the return code and error text back through ByRef arguments, and in the stand-alone case makes
' sure the command's connection is closed.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full worker for pr_c_NPACalculationForEMI_V3. The procedure's result sets come back as the
    ''' DataSet, and its integer return code and error text are written into the ByRef return_value
    ''' and [error]. Pass a transaction to run the call inside that unit of work, or Nothing to let
    ''' the library open and release a connection of its own.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForEMI_V3(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_accountidfrom As System.Nullable(Of Int32), ByVal p_accountidupto As System.Nullable(Of Int32), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' A null or empty name falls back to the application default from ConfigManager, so
        ' passing "" behaves exactly like passing Nothing. Any other value must name a configured
        ' connection string, or CreateDatabase fails before any parameter is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The command is of stored-procedure type, so parameters are bound by name rather than by
        ' position, and every name added below has to match a parameter the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForEMI_V3")
        ' A ReturnValue parameter captures the integer from the procedure's RETURN statement.
        ' ADO.NET does not send a value in this direction to the server, so whatever the caller
        ' put in return_value has no effect on the call.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each nullable input follows the same pattern: a present value is boxed and sent as it
        ' is, and an empty Nullable is replaced by DBNull.Value so the server receives an explicit
        ' SQL NULL rather than a parameter with no value set. For example, p_accountheadid = 12
        ' sends 12, while Nothing sends NULL.
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountidfrom.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidfrom)
        Else
            db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountidupto.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidupto)
        Else
            db.AddParameter(dbCommand, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The three flags map Boolean to SQL bit. A missing flag is sent as NULL rather than
        ' False, so the procedure's own NULL handling decides what an unset flag means.
        If p_flagcloseac.HasValue = True Then
            db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcloseac)
        Else
            db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_flagzerobal.HasValue = True Then
            db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagzerobal)
        Else
            db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_flagcreditod.HasValue = True Then
            db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcreditod)
        Else
            db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The error text travels both ways: the caller's current string is sent in, and whatever
        ' the procedure leaves in the parameter is read back after execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set separately because this AddParameter call takes no size. It fixes the room
        ' SqlClient reserves for the returned ANSI text, so a message longer than 4000 characters
        ' comes back cut to 4000. Without it, the size would be inferred from the input string,
        ' and a short or empty input would leave too little room for the output.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from ConfigManager instead of the ADO.NET default, so a
            ' long-running calculation is bounded by that configured number of seconds. Because
            ' the line sits inside the Try, a failure here still reaches the Finally cleanup.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            ' Without a transaction, the library obtains and releases its own connection. With
            ' one, the command runs on the transaction's connection, and committing or rolling
            ' back remains the caller's job.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has consumed every result set,
            ' which is when SqlClient fills return and output parameters. A DBNull leaves the
            ' caller's existing return_value untouched; otherwise the Object is converted
            ' implicitly to the nullable integer, so a procedure ending in RETURN 0 sets
            ' return_value to 0.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' The error text is replaced only when the procedure leaves a non-NULL value; if
            ' @error ends up NULL, the caller keeps the string it passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was supplied, because a
            ' caller-owned transaction needs its connection kept open for later work. The Nothing
            ' and Open checks make this a no-op when the library has already released the
            ' connection, and the block runs whether execution succeeded or threw.
            If transaction Is Nothing Then
                If dbCommand.Connection Is Nothing = False Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Simplest entry for pr_c_NPACalculationForEMI_V4, with no transaction and the default
    ''' connection string. Because return_value and [error] are ByRef at every level, the values the
    ''' worker writes reach this caller.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForEMI_V4(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_accountidfrom As System.Nullable(Of Int32), ByVal p_accountidupto As System.Nullable(Of Int32), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForEMI_V4(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Adds an explicit connection-string name while still running outside any transaction; Nothing
    ''' or "" here means the same as the overload above.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForEMI_V4(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_accountidfrom As System.Nullable(Of Int32), ByVal p_accountidupto As System.Nullable(Of Int32), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForEMI_V4(Nothing, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection-string name. The worker
    ''' then leaves the connection open, and commit or rollback stays with whoever owns the
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForEMI_V4(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_accountidfrom As System.Nullable(Of Int32), ByVal p_accountidupto As System.Nullable(Of Int32), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForEMI_V4(transaction, return_value, p_accountheadid, p_todate, p_accountidfrom, p_accountidupto, p_flagcloseac, p_flagzerobal, p_flagcreditod, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Worker for V4: the same parameters, null handling, execution and result copying as the V3
    ''' worker, with only the procedure name differing. No helper is shared between the workers, so
    ''' a change to this pattern has to be made in each body separately.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForEMI_V4(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_accountidfrom As System.Nullable(Of Int32), ByVal p_accountidupto As System.Nullable(Of Int32), ByVal p_flagcloseac As System.Nullable(Of Boolean), ByVal p_flagzerobal As System.Nullable(Of Boolean), ByVal p_flagcreditod As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Only this string selects the procedure; the parameter list below must still match the
        ' names pr_c_NPACalculationForEMI_V4 declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForEMI_V4")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountidfrom.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidfrom)
        Else
            db.AddParameter(dbCommand, "@p_accountIdFrom", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_accountidupto.HasValue = True Then
            db.AddParameter(dbCommand, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountidupto)
        Else
            db.AddParameter(dbCommand, "@p_accountIdUpto", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_flagcloseac.HasValue = True Then
            db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcloseac)
        Else
            db.AddParameter(dbCommand, "@p_flagCloseAc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_flagzerobal.HasValue = True Then
            db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagzerobal)
        Else
            db.AddParameter(dbCommand, "@p_flagZeroBal", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_flagcreditod.HasValue = True Then
            db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_flagcreditod)
        Else
            db.AddParameter(dbCommand, "@p_flagCreditOD", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection Is Nothing = False Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Entry for pr_c_NPACalculationForNONEMI_V1 with no transaction and the default connection
    ''' string. This procedure takes a smaller input set, an account head, a date and an account-id
    ''' range named from and to, and none of the three Boolean flags.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V1(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V1(Nothing, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Same call on a named connection string; a null or empty name still falls back to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V1(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V1(Nothing, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Same call enlisted in the caller's transaction, so the worker will not close the connection
    ''' afterwards.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V1(transaction, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Worker for NONEMI_V1. It follows the EMI workers step for step, but sends four inputs
    ''' instead of seven, plus the shared return value, error text and debug flag.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V1(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForNONEMI_V1")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The date parameter is spelled @p_ToDate here, while the EMI workers use @p_toDate. When
        ' parameter blocks are copied between workers, each must keep the exact name its target
        ' procedure declares.
        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Either bound of the account range may be NULL on its own; what an open bound means is
        ' decided inside the procedure, not here.
        If p_fromaccountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        Else
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_toaccountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        Else
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection Is Nothing = False Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Entry for NONEMI_V2, which adds one Boolean, p_odflag, after the account range. All
    ''' arguments keep the same positional order through every overload down to the worker.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V2(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_odflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V2(Nothing, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, p_odflag, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Named-connection variant of NONEMI_V2 outside a transaction; return code and error text flow
    ''' back through the ByRef arguments as in the other entries.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V2(ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_odflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V2(Nothing, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, p_odflag, [error], debug, connectionStringName)
        Return returnValue
    End Function
    ''' <summary>
    ''' Transaction variant of NONEMI_V2 using the default connection string; the transaction's
    ''' connection is left open afterwards.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V2(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_odflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V2(transaction, return_value, p_accountheadid, p_todate, p_fromaccountid, p_toaccountid, p_odflag, [error], debug, Nothing)
        Return returnValue
    End Function
    ''' <summary>
    ''' Worker for NONEMI_V2: identical in flow to the NONEMI_V1 worker, plus the p_odflag input.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V2(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByVal p_odflag As System.Nullable(Of Boolean), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_c_NPACalculationForNONEMI_V2")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_todate.HasValue = True Then
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_fromaccountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_fromaccountid)
        Else
            db.AddParameter(dbCommand, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        If p_toaccountid.HasValue = True Then
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_toaccountid)
        Else
            db.AddParameter(dbCommand, "@p_toAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Like the other Boolean inputs, an empty p_odflag sends NULL rather than False. Because
        ' binding is by name, where this parameter sits in the collection does not affect how the
        ' procedure receives it.
        If p_odflag.HasValue = True Then
            db.AddParameter(dbCommand, "@p_ODFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_odflag)
        Else
            db.AddParameter(dbCommand, "@p_ODFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue = True Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim returnValue As DataSet
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(dbCommand)
            Else
                returnValue = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = db.GetParameterValue(dbCommand, "@error")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If dbCommand.Connection Is Nothing = False Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Entry for pr_c_NPACalculationForNONEMI_V3. Its argument order differs from V1 and V2:
    ''' p_todate comes before p_accountheadid, so call sites adapted from those entries must swap
    ''' these two arguments.
    ''' </summary>
    Public Shared Function pr_c_NPACalculationForNONEMI_V3(ByRef return_value As System.Nullable(Of Int32), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Int32), ByVal p_fromaccountid As System.Nullable(Of Int32), ByVal p_toaccountid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
        ' Passes Nothing for both the transaction and the connection-string name, keeps p_todate
        ' ahead of p_accountheadid in the forwarded arguments, and returns the resulting DataSet.
        ' The ByRef return_value and [error] receive whatever the called overload writes into
        ' them.
        Dim returnValue As DataSet = SqlStoredProcedureExecutor.pr_c_NPACalculationForNONEMI_V3(Nothing, return_value, p_todate, p_accountheadid, p_fromaccountid, p_toaccountid, [error], debug, Nothing)
        Return returnValue
    End Function
End Class
