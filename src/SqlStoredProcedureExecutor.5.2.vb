' Calls pr_g_Last_day with a date and returns its result sets in a DataSet. It passes back an
' integer through @p_outDate, along with the procedure's return code and @error text. The short
' overloads only supply Nothing for the transaction and/or connection string name before handing
' off to the seven-argument overload. There, p_outdate travels both ways: it is sent as given and
' overwritten with the procedure's output when that output is not DBNull. The connection is closed
' afterward only when the call ran without a caller's transaction.
Imports System

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_Last_day]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_dtmdate">Nullable DateTime</param>
    ''' <param name="p_outdate">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_Last_day( _
                ByRef return_value As Int32?, _
                ByVal p_dtmdate As DateTime?, _
                ByRef p_outdate As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        ' p_outdate is ByRef both here and in the worker, so the value the worker writes after
        ' execution reaches this method's caller.
        Dim ds As DataSet = pr_g_Last_day(Nothing, return_value, p_dtmdate, p_outdate, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_Last_day]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_dtmdate">Nullable DateTime</param>
    ''' <param name="p_outdate">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_Last_day( _
                ByRef return_value As Int32?, _
                ByVal p_dtmdate As DateTime?, _
                ByRef p_outdate As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = pr_g_Last_day(Nothing, return_value, p_dtmdate, p_outdate, [error], debug, connectionStringName)
        Return ds
    End Function


    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_Last_day]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_dtmdate">Nullable DateTime</param>
    ''' <param name="p_outdate">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_Last_day( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_dtmdate As DateTime?, _
                ByRef p_outdate As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = pr_g_Last_day(transaction, return_value, p_dtmdate, p_outdate, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_Last_day]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_dtmdate">Nullable DateTime</param>
    ''' <param name="p_outdate">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_Last_day( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_dtmdate As DateTime?, _
                ByRef p_outdate As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As Common.DbCommand = db.GetStoredProcCommand("pr_g_Last_day")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing date is sent as DBNull.Value, so p_dtmdate = Nothing reaches the procedure as
        ' NULL. A date value is sent typed as DbType.DateTime.
        If p_dtmdate.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_dtmDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_dtmdate)
        Else
            db.AddParameter(dbCommandWrapper, "@p_dtmDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Unlike the date and debug inputs, p_outdate has no HasValue branch: its current value,
        ' including Nothing, goes to AddParameter unchanged. No Size is set because Int32 has a
        ' fixed width.
        db.AddParameter(dbCommandWrapper, "@p_outDate", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outdate)
        db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            'Return Retrieve DataSet From SP
            Dim dataSetReturnValue As DataSet
            ' Without a transaction, ExecuteDataSet manages its own connection. With one, the
            ' command runs on the transaction's connection inside the caller's unit of work.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            ' For example, if p_outdate is passed as Nothing and the procedure sets @p_outDate to
            ' 5, p_outdate holds 5 after the call. If the procedure leaves @p_outDate NULL,
            ' p_outdate stays Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@p_outDate")) Then
                p_outdate = db.GetParameterValue(dbCommandWrapper, "@p_outDate")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) Then
                [error] = db.GetParameterValue(dbCommandWrapper, "@error")
            End If

            ' All outputs are copied before the DataSet is returned, so the caller can read
            ' p_outdate, return_value and [error] as soon as the call returns.
            Return dataSetReturnValue
        Catch ex As Exception
            ' On failure, the exception propagates after the Finally block runs. Outputs that come
            ' after the failing step are not copied and keep the caller's values.
            Throw ex
        Finally
            ' Closing is skipped when a transaction was passed, because that connection belongs to
            ' the caller and is still needed for commit or rollback.
            If transaction Is Nothing Then
                If dbCommandWrapper.Connection IsNot Nothing Then
                    If dbCommandWrapper.Connection.State = ConnectionState.Open Then
                        dbCommandWrapper.Connection.Close()
                    End If
                End If

            End If
        End Try

    End Function

End Class
