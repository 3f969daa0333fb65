' Convenience overloads of Insert for a psd_SSAnalysis record. Each fills in defaults and forwards
' to the overload that takes the record, a transaction, a connection string name and an id by
' reference. Omitted transactions become Nothing and omitted names become String.Empty.
Imports System
Imports System.Data.Common
Imports System.Data.SqlTypes

Imports Microsoft.VisualBasic

Imports Pelravia.Bank.Model

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common

Namespace DataAccessLayer


    Partial Public Class psd_SSAnalysisDalc
        ''' <summary>
        ''' A local zero is passed ByRef, so any id the called overload writes back is thrown away.
        ''' </summary>
        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis)
            Dim SSAnalysisId As Integer = 0
            Insert(psd_ssanalysis, Nothing, String.Empty, SSAnalysisId)
        End Sub

        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal connectionStringName As String)
            Dim SSAnalysisId As Integer = 0
            Insert(psd_ssanalysis, Nothing, connectionStringName, SSAnalysisId)
        End Sub

        ''' <summary>
        ''' The caller's variable is forwarded as is, so it receives whatever id the called overload
        ''' writes.
        ''' </summary>
        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByRef SSAnalysisId As Integer)
            Insert(psd_ssanalysis, Nothing, String.Empty, SSAnalysisId)
        End Sub

        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal connectionStringName As String, ByRef SSAnalysisId As Integer)
            Insert(psd_ssanalysis, Nothing, connectionStringName, SSAnalysisId)
        End Sub

        ''' <summary>
        ''' Pairs a caller-supplied transaction with an empty connection string name.
        ''' </summary>
        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As System.Data.Common.DbTransaction, ByRef SSAnalysisId As Integer)
            Insert(psd_ssanalysis, transaction, String.Empty, SSAnalysisId)
        End Sub

        ''' <summary>
        ''' As with the first overload, the id is written only to a local and is lost.
        ''' </summary>
        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As System.Data.Common.DbTransaction, ByVal connectionStringName As String)
            Dim SSAnalysisId As Integer = 0
            Insert(psd_ssanalysis, transaction, connectionStringName, SSAnalysisId)
        End Sub

        Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As System.Data.Common.DbTransaction)
            Dim SSAnalysisId As Integer = 0
            Insert(psd_ssanalysis, transaction, String.Empty, SSAnalysisId)
        End Sub




    End Class

End Namespace
