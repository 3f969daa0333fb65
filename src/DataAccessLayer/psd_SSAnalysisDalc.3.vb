Imports System.Data.Common
Imports Pelravia.Bank.Model
Namespace DataAccessLayer 
    
    Partial Public Class psd_SSAnalysisDalc
        ''' <summary>
        ''' The typed Nothing casts bind every call to the overload taking record, String,
        ''' DbTransaction and String; an untyped Nothing could match either the String or the
        ''' DbTransaction parameter.
        ''' </summary>
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis) As Integer
            ' Nothing criteria, Nothing transaction and an empty connection name each mark that
            ' value as left out, so the default applies.
            Return Update(psd_ssanalysis, CType(Nothing, String), CType(Nothing, DbTransaction), String.Empty)
        End Function
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction) As Integer
            Return Update(psd_ssanalysis, CType(Nothing, String), transaction, String.Empty)
        End Function
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(psd_ssanalysis, CType(Nothing, String), transaction, connectionStringName)
        End Function
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal criteria As String) As Integer
            Return Update(psd_ssanalysis, criteria, CType(Nothing, DbTransaction), String.Empty)
        End Function
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(psd_ssanalysis, criteria, CType(Nothing, DbTransaction), connectionStringName)
        End Function
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(psd_ssanalysis, criteria, transaction, String.Empty)
        End Function
    End Class 
    
End Namespace
