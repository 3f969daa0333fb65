Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.VisualBasic
Imports Pelravia.Bank.Model
Imports Pelravia.Bank.DataAccessLayer

Namespace DataAccessLayer
    Partial Public Class psd_SSAnalysisDalc

#Region "Delete Methods"

        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis) As Integer
            Return Delete(psd_ssanalysis, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction) As Integer
            Return Delete(psd_ssanalysis, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(psd_ssanalysis, Nothing, transaction, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim result As Integer
            Dim sb As New StringBuilder()
            sb.AppendFormat("delete from psd_SSAnalysis")

            If String.IsNullOrEmpty(criteria) Then
                sb.AppendFormat(" where SSAnalysisId =  {0}", db.BuildParameterName("SSAnalysisId"))
            Else
                sb.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sb.ToString())

            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(cmd, db.BuildParameterName("SSAnalysisId"), DbType.Int32, psd_ssanalysis.SSAnalysisId)
            End If

            Try
                If transaction Is Nothing Then
                    result = db.ExecuteNonQuery(cmd)
                Else
                    result = db.ExecuteNonQuery(cmd, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open) Then
                    cmd.Connection.Close()
                End If
            End Try

            Return result
        End Function

#End Region

#Region "Retrieve Methods"

        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of psd_SSAnalysis)
            Dim sql As String = "select * from psd_SSAnalysis"

            If Not String.IsNullOrEmpty(criteria) Then
                sql += " where " + criteria
            End If

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim reader As IDataReader = Nothing

            Try
                reader = db.ExecuteReader(CommandType.Text, sql)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If reader IsNot Nothing AndAlso Not reader.IsClosed Then
                    reader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of psd_SSAnalysis)
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of psd_SSAnalysis)
            Return Retrieve(criteria, String.Empty)
        End Function

        Public Shared Function RetrieveByKey(ByVal ssanalysisid As Int32, ByVal connectionStringName As String) As psd_SSAnalysis
            Dim psd_ssanalysisList As List(Of psd_SSAnalysis) = Retrieve(String.Format("SSAnalysisId = {0}", ssanalysisid), connectionStringName)

            If psd_ssanalysisList.Count = 0 Then
                Return Nothing
            End If

            Return psd_ssanalysisList(0)
        End Function

        Public Shared Function RetrieveByKey(ByVal ssanalysisid As Int32) As psd_SSAnalysis
            Return RetrieveByKey(ssanalysisid, String.Empty)
        End Function

#End Region

    End Class
End Namespace
