' Runs the stored procedure pr_g_GetStateList, which takes only the @Error text and an optional
' @Debug flag, and returns its result sets in a DataSet. Three overloads supply Nothing for the
' transaction, the connection string name, or both, and delegate to the full overload. That
' overload uses the configured default database when the name is Nothing or empty, sends a missing
' debug flag as DBNull, and gives @Error a 4000-character size. After execution it copies the
' return code and @Error into the ByRef arguments only when they are not DBNull. It closes the
' connection only when no transaction was passed.
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetStateList]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetStateList( _
                ByRef return_value As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = pr_g_GetStateList(Nothing, return_value, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetStateList]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetStateList( _
                ByRef return_value As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = pr_g_GetStateList(Nothing, return_value, [error], debug, connectionStringName)
        Return ds
    End Function


    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetStateList]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_GetStateList( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = pr_g_GetStateList(transaction, return_value, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetStateList]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_GetStateList( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As Common.DbCommand = db.GetStoredProcCommand("pr_g_GetStateList")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommandWrapper, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommandWrapper.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommandWrapper, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommandWrapper.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            'Return Retrieve DataSet From SP
            Dim dataSetReturnValue As DataSet
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@Error")) Then
                [error] = db.GetParameterValue(dbCommandWrapper, "@Error")
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally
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
