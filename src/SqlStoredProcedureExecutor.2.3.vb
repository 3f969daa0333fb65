' Runs the stored procedure pr_g_GetPLR and returns its result sets as a DataSet. It also copies
' the procedure's return code and its @Return_Query and @error output texts back into the caller's
' ByRef variables. The three shorter overloads fill in Nothing for the transaction, the connection
' string name, or both, and then delegate to the six-argument overload. That overload resolves the
' database from configuration, builds the parameter list, runs the procedure with or without the
' caller's transaction, and reads the outputs. It closes the connection only when no transaction
' was supplied.
Imports System
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetPLR]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="return_query">text</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetPLR( _
                ByRef return_value As Int32?, _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        ' With no transaction and no connection string name, the call runs on its own connection
        ' against the configured default database. The ByRef arguments are passed straight
        ' through, so the values the worker writes after execution reach this method's caller.
        Dim ds As DataSet = pr_g_GetPLR(Nothing, return_value, return_query, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetPLR]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="return_query">text</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetPLR( _
                ByRef return_value As Int32?, _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = pr_g_GetPLR(Nothing, return_value, return_query, [error], debug, connectionStringName)
        Return ds
    End Function


    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetPLR]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="return_query">text</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_GetPLR( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = pr_g_GetPLR(transaction, return_value, return_query, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetPLR]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="return_query">text</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_GetPLR( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByRef return_query As String, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing and "" are treated alike: both select ConfigManager.ConnectionStringName. Any
        ' other text must name a connection string known to the configuration for CreateDatabase
        ' to succeed.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As Common.DbCommand = db.GetStoredProcCommand("pr_g_GetPLR")
        ' The ReturnValue direction means the incoming return_value is not sent to the procedure;
        ' this parameter only receives the integer the procedure returns.
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommandWrapper, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
        ' Output strings need a fixed capacity. Setting it to 4000 means the returned query text
        ' is not limited by the length of whatever string the caller passed in, and longer text is
        ' cut at 4000 characters.
        dbCommandWrapper.Parameters("@Return_Query").Size = 4000
        db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@error").Size = 4000
        ' A debug flag with no value is sent as DBNull.Value, so the procedure sees SQL NULL. By
        ' contrast, a Nothing return_query or [error] is handed to AddParameter as it stands.
        If debug.HasValue Then
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            'Return Retrieve DataSet From SP
            Dim dataSetReturnValue As DataSet
            ' Without a transaction, ExecuteDataSet obtains its own connection. With one, the
            ' command runs on the transaction's connection, which the caller still owns for commit
            ' or rollback.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@Return_Query")) Then
                return_query = db.GetParameterValue(dbCommandWrapper, "@Return_Query")
            End If
            ' Outputs are copied only when not DBNull. For example, if [error] went in as "old"
            ' and the procedure sets @error to NULL, [error] stays "old"; if the procedure sets
            ' "E1", [error] becomes "E1".
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) Then
                [error] = db.GetParameterValue(dbCommandWrapper, "@error")
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call made without a transaction closes its connection here. A transaction's
            ' connection must stay open for the caller's commit or rollback, so it is left
            ' untouched.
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
