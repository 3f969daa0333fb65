' Calls pr_g_GetTotalGlBalance with a financial year id, an org element id and a transaction date.
' It returns the procedure's result sets as a DataSet, along with the return code and @error text
' through ByRef arguments. Each public overload funnels into the eight-argument one, filling in
' Nothing for an omitted transaction or connection string name. Each of the four nullable inputs
' (the two ids, the date and debug) is sent either as its value or as DBNull. Output copying and
' connection closing follow the same pattern as the other procedure calls in this class.
Imports System

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetTotalGlBalance]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_financialyearid">Nullable Int32</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetTotalGlBalance( _
                ByRef return_value As Int32?, _
                ByVal p_financialyearid As Int32?, _
                ByVal p_orgelementid As Int32?, _
                ByVal p_transactiondate As DateTime?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        ' Arguments are passed by position, so order matters. p_financialyearid and p_orgelementid
        ' are both Int32?, so swapping them would still compile and would send each value to the
        ' other's parameter.
        Dim ds As DataSet = pr_g_GetTotalGlBalance(Nothing, return_value, p_financialyearid, p_orgelementid, p_transactiondate, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetTotalGlBalance]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_financialyearid">Nullable Int32</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetTotalGlBalance( _
                ByRef return_value As Int32?, _
                ByVal p_financialyearid As Int32?, _
                ByVal p_orgelementid As Int32?, _
                ByVal p_transactiondate As DateTime?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = pr_g_GetTotalGlBalance(Nothing, return_value, p_financialyearid, p_orgelementid, p_transactiondate, [error], debug, connectionStringName)
        Return ds
    End Function


    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetTotalGlBalance]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_financialyearid">Nullable Int32</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_GetTotalGlBalance( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_financialyearid As Int32?, _
                ByVal p_orgelementid As Int32?, _
                ByVal p_transactiondate As DateTime?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = pr_g_GetTotalGlBalance(transaction, return_value, p_financialyearid, p_orgelementid, p_transactiondate, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetTotalGlBalance]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_financialyearid">Nullable Int32</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <param name="p_transactiondate">Nullable DateTime</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_GetTotalGlBalance( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_financialyearid As Int32?, _
                ByVal p_orgelementid As Int32?, _
                ByVal p_transactiondate As DateTime?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing and "" both count as no name, so the default database from ConfigManager is
        ' used.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As Common.DbCommand = db.GetStoredProcCommand("pr_g_GetTotalGlBalance")
        ' The return-code parameter is added first. Because its direction is ReturnValue, the
        ' value passed in is never sent to the procedure.
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_financialyearid = 7 sends 7, while Nothing sends DBNull.Value, which the
        ' procedure receives as NULL. The org element id and transaction date below follow the
        ' same choice.
        If p_financialyearid.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(dbCommandWrapper, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommandWrapper, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommandWrapper, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] goes in as given, with no DBNull substitution, and comes back through the same
        ' parameter. The Size set on the next line caps the returned text at 4000 characters.
        db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout is applied to this command before either execution branch
            ' runs, so it covers both the transactional and the standalone call.
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            'Return Retrieve DataSet From SP
            Dim dataSetReturnValue As DataSet
            ' A supplied transaction makes the command run on that transaction's connection. The
            ' balance query therefore executes inside the caller's unit of work and sees changes
            ' already made within it.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If

            ' Each output is copied only when it is not DBNull, so a NULL from the procedure
            ' leaves the caller's value as it was. The Object from GetParameterValue is converted
            ' implicitly into the Int32? target.
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) Then
                [error] = db.GetParameterValue(dbCommandWrapper, "@error")
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            ' The exception reaches the caller after the Finally block has run. Outputs that would
            ' have been copied after the failing step keep the caller's original values.
            Throw ex
        Finally
            ' With no transaction, the connection is closed here if it is still open. A connection
            ' belonging to the caller's transaction is left open so it can still commit or roll
            ' back.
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
