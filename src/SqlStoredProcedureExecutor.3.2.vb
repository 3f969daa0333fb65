' Supplies three shorter overloads of pr_x_MiscChargesPosting. They fill in Nothing for the
' transaction, the connection string name or both, and forward every other argument unchanged to
' the overload taking all ten parameters. ByRef return_value and [error] pass straight through, so
' whatever that overload writes back reaches the original caller.
Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Both transaction and connectionStringName are forwarded as Nothing.
    ''' </summary>
    Public Shared Function pr_x_MiscChargesPosting(ByRef return_value As Nullable(Of Integer), ByVal p_miscchargesid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_iscloseinsufficientbalanceaccounts As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean) ) As DataSet
        Return pr_x_MiscChargesPosting(Nothing, return_value, p_miscchargesid, p_contraaccountheadid, p_orgelementid, p_userid, p_iscloseinsufficientbalanceaccounts, [error], debug, Nothing )
    End Function

    ''' <summary>
    ''' Forwards the caller's connectionStringName with no transaction.
    ''' </summary>
    Public Shared Function pr_x_MiscChargesPosting(ByRef return_value As Nullable(Of Integer), ByVal p_miscchargesid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_iscloseinsufficientbalanceaccounts As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean) , ByVal connectionStringName As String ) As DataSet
        Return pr_x_MiscChargesPosting(Nothing, return_value, p_miscchargesid, p_contraaccountheadid, p_orgelementid, p_userid, p_iscloseinsufficientbalanceaccounts, [error], debug, connectionStringName )
    End Function

    ''' <summary>
    ''' Forwards the caller's transaction as given, with Nothing for the connection string name.
    ''' </summary>
    Public Shared Function pr_x_MiscChargesPosting(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_miscchargesid As Nullable(Of Integer), ByVal p_contraaccountheadid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByVal p_userid As Nullable(Of Integer), ByVal p_iscloseinsufficientbalanceaccounts As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean) ) As DataSet
           Return pr_x_MiscChargesPosting(transaction, return_value, p_miscchargesid, p_contraaccountheadid, p_orgelementid, p_userid, p_iscloseinsufficientbalanceaccounts, [error], debug, Nothing )
    End Function

End Class
