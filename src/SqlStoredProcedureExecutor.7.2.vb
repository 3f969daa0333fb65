Imports System

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_TruncateOrDeleteAbnormalBalances]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_accountheadid">Nullable Int32</param>
    ''' <param name="p_asondate">Nullable DateTime</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_TruncateOrDeleteAbnormalBalances( _
                ByRef return_value As Int32?, _
                ByVal p_accountheadid As Int32?, _
                ByVal p_asondate As DateTime?, _
                ByVal p_orgelementid As Int32?) As DataSet
        ' Passes Nothing for both the transaction and the connection string name, so the call
        ' runs on the configured default connection outside any transaction. Unlike the other
        ' procedures in this class, it has no error or debug argument.
        Dim ds As DataSet = pr_g_TruncateOrDeleteAbnormalBalances(Nothing, return_value, p_accountheadid, p_asondate, p_orgelementid, Nothing)
        Return ds
    End Function
    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_TruncateOrDeleteAbnormalBalances]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_accountheadid">Nullable Int32</param>
    ''' <param name="p_asondate">Nullable DateTime</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <returns>Returns dataset</returns>
    Public Shared Function pr_g_TruncateOrDeleteAbnormalBalances( _
                ByRef return_value As Int32?, _
                ByVal p_accountheadid As Int32?, _
                ByVal p_asondate As DateTime?, _
                ByVal p_orgelementid As Int32?, _
                ByVal connectionStringName As String) As DataSet
        ' Names the connection string but still passes no transaction.
        Dim ds As DataSet = pr_g_TruncateOrDeleteAbnormalBalances(Nothing, return_value, p_accountheadid, p_asondate, p_orgelementid, connectionStringName)
        Return ds
    End Function


    ''' <summary>
    '''		Call stored procedure [dbo].[pr_g_TruncateOrDeleteAbnormalBalances]
    ''' </summary>
    ''' <param name="return_value">Nullable Int32</param>
    ''' <param name="p_accountheadid">Nullable Int32</param>
    ''' <param name="p_asondate">Nullable DateTime</param>
    ''' <param name="p_orgelementid">Nullable Int32</param>
    ''' <returns>Returns dataSet</returns>
    Public Shared Function pr_g_TruncateOrDeleteAbnormalBalances( _
                ByVal transaction As Common.DbTransaction, _
                ByRef return_value As Int32?, _
                ByVal p_accountheadid As Int32?, _
                ByVal p_asondate As DateTime?, _
                ByVal p_orgelementid As Int32?) As DataSet
        ' Forwards the caller's transaction so this call takes part in it, using the default
        ' connection string name. Committing or rolling back remains the caller's job.
        Dim ds As DataSet = pr_g_TruncateOrDeleteAbnormalBalances(transaction, return_value, p_accountheadid, p_asondate, p_orgelementid, Nothing)
        Return ds
    End Function

End Class
