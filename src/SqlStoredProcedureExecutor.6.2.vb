' Runs pr_g_LoadTemplate for one template type id and returns the result sets as a DataSet,
' handing the return code and @error text back through ByRef arguments. The three shorter
' overloads differ only in which of the transaction and connection string name they leave as
' Nothing; all of them reach the six-argument overload. That overload resolves the database, maps
' a missing type id or debug flag to DBNull, and executes inside the caller's transaction when one
' is given. It then copies non-DBNull outputs back, and closes the connection at the end only for
' calls made without a transaction.
Imports System
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_LoadTemplate]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_templatetypeid">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_LoadTemplate( _
                ByRef return_value As Int32?, _
                ByVal p_templatetypeid As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        ' With no transaction, each call of this form runs on its own connection, so two calls are
        ' not tied together in one unit of work.
        Dim ds As DataSet = pr_g_LoadTemplate(Nothing, return_value, p_templatetypeid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_LoadTemplate]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_templatetypeid">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_LoadTemplate( _
                ByRef return_value As Int32?, _
                ByVal p_templatetypeid As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet
        Dim ds As DataSet = pr_g_LoadTemplate(Nothing, return_value, p_templatetypeid, [error], debug, connectionStringName)
        Return ds
    End Function


    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_LoadTemplate]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_templatetypeid">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_LoadTemplate( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_templatetypeid As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?) As DataSet
        Dim ds As DataSet = pr_g_LoadTemplate(transaction, return_value, p_templatetypeid, [error], debug, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_LoadTemplate]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_templatetypeid">Nullable Int32</param>
    ''' <param name="error">text</param>
    ''' <param name="debug">Nullable Boolean</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_LoadTemplate( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_templatetypeid As Int32?, _
                ByRef [error] As String, _
                ByVal debug As Boolean?, _
                ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing or "" selects the default connection string name from ConfigManager.
        ' CreateDatabase is called on every invocation, since this method keeps no database
        ' between calls.
        If String.IsNullOrEmpty(connectionStringName) = True Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommandWrapper As Common.DbCommand = db.GetStoredProcCommand("pr_g_LoadTemplate")
        ' The return-code parameter is output-only; whatever return_value holds on entry has no
        ' effect on the procedure.
        db.AddParameter(dbCommandWrapper, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For example, p_templatetypeid = 3 sends 3, while Nothing sends DBNull.Value, so the
        ' procedure gets NULL for @p_TemplateTypeId.
        If p_templatetypeid.HasValue Then
            db.AddParameter(dbCommandWrapper, "@p_TemplateTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_templatetypeid)
        Else
            db.AddParameter(dbCommandWrapper, "@p_TemplateTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(dbCommandWrapper, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The fixed size lets the procedure write up to 4000 characters back into @error, whatever
        ' length the caller's input string had.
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
            ' A given transaction keeps the command on the caller's connection and inside its unit
            ' of work. With no transaction, ExecuteDataSet supplies its own connection.
            If transaction Is Nothing Then
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper)
            Else
                dataSetReturnValue = db.ExecuteDataSet(dbCommandWrapper, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommandWrapper, "@RETURN_VALUE")
            End If
            ' The lookup name must match the @error spelling used when the parameter was added. A
            ' DBNull result leaves [error] as the caller set it.
            If Not IsDBNull(db.GetParameterValue(dbCommandWrapper, "@error")) Then
                [error] = db.GetParameterValue(dbCommandWrapper, "@error")
            End If

            Return dataSetReturnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection used without a transaction is closed here. A transaction's
            ' connection is left open for the caller to commit or roll back.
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
