' Calls SQL Server stored procedures through Enterprise Library Data and returns each result as a
' DataSet, with output parameters copied back through ByRef arguments. Each procedure has a set of
' overloads, and the shorter ones forward to a full overload, passing Nothing for the transaction
' or connection string name. The full overload picks a Database, builds the command, executes it
' inside or outside the caller's transaction, reads the output values, and closes any connection
' it left open. The overloads share no state, so calls can be made in any order.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.SqlClient
Partial Public Class SqlStoredProcedureExecutor

#Region "Constructors"
''' <summary>
''' Runs without a transaction, so the full overload executes on a connection of its own and closes
''' it when done, against the named connection string or the configured default when the name is
''' empty.
''' </summary>
Public Shared Function Pr_rp_GetSQParentReportItemsName(ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = Pr_rp_GetSQParentReportItemsName(Nothing, return_value, _
        reportid, return_query, [error], debug, connectionStringName)
Return result
    End Function
''' <summary>
''' Joins the caller's transaction and passes Nothing for the connection name, so the Database comes
''' from the configured default name. The transaction's connection should point at that same
''' database.
''' </summary>
Public Shared Function Pr_rp_GetSQParentReportItemsName(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_rp_GetSQParentReportItemsName(transaction, return_value, _
        reportid, return_query, [error], debug, Nothing)
Return result
    End Function
''' <summary>
''' Full overload. Parameters are added in a fixed order, the command runs, and then three ByRef
''' values are refreshed from the output parameters. Each ByRef value is overwritten only when the
''' procedure returned a non-NULL value.
''' </summary>
Public Shared Function Pr_rp_GetSQParentReportItemsName(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both fall back to the connection
        ' string name kept in ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
' The procedure name is passed verbatim, so it must match the name on the server exactly.
Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_rp_GetSQParentReportItemsName")
        ' The direction is ReturnValue, so ADO.NET does not send the incoming return_value. The
        ' parameter only receives the procedure's integer RETURN status.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.[Current], return_value)
        ' A Nullable with no value is sent as DBNull.Value, which the procedure sees as SQL NULL.
        ' For example, reportid = 7 sends 7, while Nothing sends NULL.
        If reportid IsNot Nothing Then
            db.AddParameter(dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], reportid)
        Else
            db.AddParameter(dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        ' InputOutput sends the caller's current return_query to the procedure and lets the
        ' procedure overwrite it.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], return_query)
        ' A fixed Size of 4000 lets the procedure write back up to 4000 characters. Without it,
        ' ADO.NET sizes the parameter from the input value, which could cut off or reject a longer
        ' reply.
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], [error])
        dbCommand.Parameters("@error").Size = 4000
        ' Handles debug the same way as reportid: when it has no value, NULL is sent and the
        ' procedure decides what to do with it.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
Try
            ' The timeout comes from ConfigManager on every call, so all procedures here share one
            ' configured limit.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, Enterprise Library opens and releases its own connection. With
            ' one, the command runs on the transaction's connection and stays part of it.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output values are read only after ExecuteDataSet returns, because ADO.NET fills
            ' output and return parameters once the command has finished.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' If the procedure leaves @Return_Query NULL, the IsDBNull check keeps the caller's
            ' original string. For example, "abc" passed in stays "abc".
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
Catch ex As Exception
' Any failure from building the timeout, executing, or casting the outputs reaches the caller as
' an exception. In that case the ByRef values keep whatever was assigned before the failure.
Throw ex
Finally
            ' A connection that belongs to a transaction is left open, because the caller still
            ' has to commit or roll back on it.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
End Try
End Function

''' <summary>
''' Runs with no transaction and the default connection string, forwarding to the full overload with
''' both set to Nothing.
''' </summary>
Public Shared Function Pr_s_getDesignationWiseDeductions(ByRef return_value As Nullable(Of Int32), p_designationid As Nullable(Of Int32), p_entrydate As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_s_getDesignationWiseDeductions(Nothing, return_value, _
        p_designationid, p_entrydate, p_orgelementid, [error], debug, Nothing)
Return result
    End Function
''' <summary>
''' Runs without a transaction against a chosen connection string name. An empty name falls back to
''' the configured default.
''' </summary>
Public Shared Function Pr_s_getDesignationWiseDeductions(ByRef return_value As Nullable(Of Int32), p_designationid As Nullable(Of Int32), p_entrydate As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = Pr_s_getDesignationWiseDeductions(Nothing, return_value, _
        p_designationid, p_entrydate, p_orgelementid, [error], debug, connectionStringName)
Return result
    End Function
''' <summary>
''' Runs inside the caller's transaction on the default connection string name.
''' </summary>
Public Shared Function Pr_s_getDesignationWiseDeductions(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_designationid As Nullable(Of Int32), p_entrydate As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_s_getDesignationWiseDeductions(transaction, return_value, _
        p_designationid, p_entrydate, p_orgelementid, [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_s_getDesignationWiseDeductions(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_designationid As Nullable(Of Int32), p_entrydate As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
' The command text is the procedure name, and the parameters below are bound by name.
Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_s_getDesignationWiseDeductions")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.[Current], return_value)
        If p_designationid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], p_designationid)
        Else
            db.AddParameter(dbCommand, "@p_designationId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        ' p_entrydate is a Nullable(Of Int32) and is sent as DbType.Int32, so the procedure
        ' receives a whole number rather than a date value.
        If p_entrydate IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_entryDate", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], p_entrydate)
        Else
            db.AddParameter(dbCommand, "@p_entryDate", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        ' Like the two filters above, a missing org element id goes out as NULL rather than zero.
        ' The procedure can therefore tell "not given" apart from the value 0.
        If p_orgelementid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        ' @error is InputOutput, so any text the caller already holds is sent in and can be
        ' replaced by the procedure's message.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], [error])
        ' Gives the error text a 4000-character buffer for the procedure's reply, whatever the
        ' length of the incoming value.
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
Try
            ' Set inside the Try, so a failure reading the configured timeout still runs the
            ' Finally block below.
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL status leaves the caller's return_value unchanged rather than resetting it to
            ' Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' Copies the procedure's error text only when it is not NULL, so a message the caller
            ' passed in survives when the procedure leaves the parameter NULL.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
Catch ex As Exception
Throw ex
Finally
            ' Only a connection this method opened by itself gets closed. A transaction's
            ' connection is the caller's to manage.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
End Try
End Function

''' <summary>
''' Same signature shape as the _rp_ variant, but it calls a different procedure. It runs without a
''' transaction on the default connection string.
''' </summary>
Public Shared Function Pr_st_GetSQParentReportItemsName(ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_st_GetSQParentReportItemsName(Nothing, return_value, _
        reportid, return_query, [error], debug, Nothing)
Return result
    End Function
''' <summary>
''' Runs without a transaction against the given connection string name, or the configured default
''' when the name is empty.
''' </summary>
Public Shared Function Pr_st_GetSQParentReportItemsName(ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = Pr_st_GetSQParentReportItemsName(Nothing, return_value, _
        reportid, return_query, [error], debug, connectionStringName)
Return result
    End Function
''' <summary>
''' Joins the caller's transaction and uses the default connection string name.
''' </summary>
Public Shared Function Pr_st_GetSQParentReportItemsName(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_st_GetSQParentReportItemsName(transaction, return_value, _
        reportid, return_query, [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_st_GetSQParentReportItemsName(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), reportid As Nullable(Of Int32), ByRef return_query As String, ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_st_GetSQParentReportItemsName")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.[Current], return_value)
        If reportid IsNot Nothing Then
            db.AddParameter(dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], reportid)
        Else
            db.AddParameter(dbCommand, "@ReportId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        ' The caller's return_query is sent in and may come back replaced. It is read back only
        ' after execution finishes.
        db.AddParameter(dbCommand, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], return_query)
        dbCommand.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], [error])
        dbCommand.Parameters("@error").Size = 4000
        ' Sends NULL for @debug when the caller gives no value.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Each output is read with GetParameterValue by name, so a renamed parameter above
            ' must be renamed here too.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@Return_Query")) Then
                return_query = CType(db.GetParameterValue(dbCommand, "@Return_Query"), String)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
Catch ex As Exception
Throw ex
Finally
            ' Skips closing when a transaction was supplied, since that connection must stay open
            ' until the caller commits or rolls back.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
End Try
End Function

''' <summary>
''' Takes no input filters and runs without a transaction on the default connection string.
''' </summary>
Public Shared Function Pr_t_GetTrainingCoursesList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_t_GetTrainingCoursesList(Nothing, return_value, _
        [error], debug, Nothing)
Return result
    End Function
''' <summary>
''' Takes no input filters and runs without a transaction on the given connection string name.
''' </summary>
Public Shared Function Pr_t_GetTrainingCoursesList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = Pr_t_GetTrainingCoursesList(Nothing, return_value, _
        [error], debug, connectionStringName)
Return result
    End Function
''' <summary>
''' Runs inside the caller's transaction with the default connection string name.
''' </summary>
Public Shared Function Pr_t_GetTrainingCoursesList(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_t_GetTrainingCoursesList(transaction, return_value, _
        [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_t_GetTrainingCoursesList(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_t_GetTrainingCoursesList")
        ' The return status parameter is added first, matching the order used by every full
        ' overload here.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.[Current], return_value)
        ' The error buffer is InputOutput and sized to 4000 on the next line, so the procedure can
        ' write a message longer than the one passed in.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A non-NULL return status overwrites return_value. A NULL one leaves the caller's
            ' earlier value in place.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
Catch ex As Exception
Throw ex
Finally
            ' Closes the command's connection only if it is still open and no transaction was
            ' supplied.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
End Try
End Function

''' <summary>
''' Runs without a transaction on the default connection string and forwards to the full overload.
''' </summary>
Public Shared Function Pr_t_GetTrainingSchedules(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_t_GetTrainingSchedules(Nothing, return_value, _
        [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_t_GetTrainingSchedules(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = Pr_t_GetTrainingSchedules(Nothing, return_value, _
        [error], debug, connectionStringName)
Return result
    End Function
''' <summary>
''' Passes the caller's transaction through, with Nothing for the connection string name.
''' </summary>
Public Shared Function Pr_t_GetTrainingSchedules(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_t_GetTrainingSchedules(transaction, return_value, _
        [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_t_GetTrainingSchedules(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_t_GetTrainingSchedules")
        ' The status parameter's input value is ignored, and it is filled only when the procedure
        ' returns.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.[Current], return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Reads the return status and the error text independently, so either can be updated
            ' without the other.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
Catch ex As Exception
Throw ex
Finally
            ' A connection this method opened is closed here even when execution threw.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
End Try
End Function

''' <summary>
''' Runs without a transaction on the default connection string, forwarding the cheque stop payment
''' id and user id unchanged.
''' </summary>
Public Shared Function Pr_x_ChequeStopPaymentPass(ByRef return_value As Nullable(Of Int32), p_chequestoppaymentid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_x_ChequeStopPaymentPass(Nothing, return_value, _
        p_chequestoppaymentid, p_userid, [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_x_ChequeStopPaymentPass(ByRef return_value As Nullable(Of Int32), p_chequestoppaymentid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim result As DataSet = Pr_x_ChequeStopPaymentPass(Nothing, return_value, _
        p_chequestoppaymentid, p_userid, [error], debug, connectionStringName)
Return result
    End Function
''' <summary>
''' Runs inside the caller's transaction, so its work commits or rolls back together with the
''' caller's other commands.
''' </summary>
Public Shared Function Pr_x_ChequeStopPaymentPass(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_chequestoppaymentid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean)) As DataSet
        Dim result As DataSet = Pr_x_ChequeStopPaymentPass(transaction, return_value, _
        p_chequestoppaymentid, p_userid, [error], debug, Nothing)
Return result
    End Function
Public Shared Function Pr_x_ChequeStopPaymentPass(transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), p_chequestoppaymentid As Nullable(Of Int32), p_userid As Nullable(Of Int32), ByRef [error] As String, debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
Dim dbCommand As DbCommand = db.GetStoredProcCommand("Pr_x_ChequeStopPaymentPass")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, String.Empty, DataRowVersion.[Current], return_value)
        ' A missing cheque stop payment id is sent as NULL, and the procedure decides how to
        ' handle it.
        If p_chequestoppaymentid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_ChequeStopPaymentId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], p_chequestoppaymentid)
        Else
            db.AddParameter(dbCommand, "@p_ChequeStopPaymentId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        ' The user id follows the same rule: no value becomes SQL NULL rather than zero.
        If p_userid IsNot Nothing Then
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], p_userid)
        Else
            db.AddParameter(dbCommand, "@p_UserId", DbType.Int32, ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, String.Empty, DataRowVersion.[Current], [error])
        dbCommand.Parameters("@error").Size = 4000
        ' @debug is the last parameter added. Binding is by name, so this order matters only for
        ' readability.
        If debug IsNot Nothing Then
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, String.Empty, DataRowVersion.[Current], DBNull.Value)
        End If
Try
            dbCommand.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ' Within a transaction, the command uses that transaction's connection, and the
                ' Finally block leaves it open.
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' The error text comes back only when the procedure set it to a non-NULL value.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
            Return ds
Catch ex As Exception
Throw ex
Finally
            ' Closes the connection only when no transaction was supplied and the command still
            ' holds an open connection.
            If transaction Is Nothing Then
                If Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
End Try
End Function

#End Region

End Class
