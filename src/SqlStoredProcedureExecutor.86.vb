' Runs pr_g_GetLgaList for one state id and returns the procedure's result sets as a DataSet. The
' database comes from connectionStringName, or from the ConfigManager default when that name is
' Nothing or empty. A missing state id or debug flag is sent as DBNull, and @Error is given a
' 4000-character size so the procedure can write text back. After execution, the return code and
' @Error are copied into the ByRef arguments only when they are not DBNull. The connection is
' closed only when no transaction was passed, since a transaction's connection stays with the
' caller.
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_GetLgaList]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_stateid">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_GetLgaList( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_stateid As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As Common.DbCommand = db.GetStoredProcCommand("pr_g_GetLgaList")
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_stateid.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_Stateid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_stateid)
        Else
            db.AddParameter(dbCommandWrapper, "@p_Stateid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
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
