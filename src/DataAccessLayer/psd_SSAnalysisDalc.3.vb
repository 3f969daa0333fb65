Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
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

        ''' <summary>
        ''' Updates psd_SSAnalysis rows: the row of psd_ssanalysis.SSAnalysisId when criteria is empty,
        ''' otherwise the rows that criteria selects. Only the properties that hold a value are set;
        ''' MinValue sets that column to NULL.
        ''' </summary>
        Public Shared Function Update(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim sqlQuery As New StringBuilder()

            If psd_ssanalysis.BankId.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BankId] = {0}", db.BuildParameterName("BankId"))
            End If
            If psd_ssanalysis.AnalysisDate.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[AnalysisDate] = {0}", db.BuildParameterName("AnalysisDate"))
            End If
            If psd_ssanalysis.CashEquivalent.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CashEquivalent] = {0}", db.BuildParameterName("CashEquivalent"))
            End If
            If psd_ssanalysis.PerCashEquivalent.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCashEquivalent] = {0}", db.BuildParameterName("PerCashEquivalent"))
            End If
            If psd_ssanalysis.Bills.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[Bills] = {0}", db.BuildParameterName("Bills"))
            End If
            If psd_ssanalysis.PerBills.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBills] = {0}", db.BuildParameterName("PerBills"))
            End If
            If psd_ssanalysis.QuotedInvestments.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[QuotedInvestments] = {0}", db.BuildParameterName("QuotedInvestments"))
            End If
            If psd_ssanalysis.PerQuotedInvestments.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerQuotedInvestments] = {0}", db.BuildParameterName("PerQuotedInvestments"))
            End If
            If psd_ssanalysis.LiquidAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LiquidAssets] = {0}", db.BuildParameterName("LiquidAssets"))
            End If
            If psd_ssanalysis.PerLiquidAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLiquidAssets] = {0}", db.BuildParameterName("PerLiquidAssets"))
            End If
            If psd_ssanalysis.BalNigerianBank.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BalNigerianBank] = {0}", db.BuildParameterName("BalNigerianBank"))
            End If
            If psd_ssanalysis.PerBalNigerianBank.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBalNigerianBank] = {0}", db.BuildParameterName("PerBalNigerianBank"))
            End If
            If psd_ssanalysis.BalOutNigerianBank.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BalOutNigerianBank] = {0}", db.BuildParameterName("BalOutNigerianBank"))
            End If
            If psd_ssanalysis.PerBalOutNigerianBank.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBalOutNigerianBank] = {0}", db.BuildParameterName("PerBalOutNigerianBank"))
            End If
            If psd_ssanalysis.BalOtherFls.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BalOtherFls] = {0}", db.BuildParameterName("BalOtherFls"))
            End If
            If psd_ssanalysis.PerBalOtherFls.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBalOtherFls] = {0}", db.BuildParameterName("PerBalOtherFls"))
            End If
            If psd_ssanalysis.ProvNonPref.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ProvNonPref] = {0}", db.BuildParameterName("ProvNonPref"))
            End If
            If psd_ssanalysis.PerProvNonPref.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerProvNonPref] = {0}", db.BuildParameterName("PerProvNonPref"))
            End If
            If psd_ssanalysis.Totalbalance.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[Totalbalance] = {0}", db.BuildParameterName("Totalbalance"))
            End If
            If psd_ssanalysis.PerTotalbalance.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotalbalance] = {0}", db.BuildParameterName("PerTotalbalance"))
            End If
            If psd_ssanalysis.DirectLoanAdvGross.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[DirectLoanAdvGross] = {0}", db.BuildParameterName("DirectLoanAdvGross"))
            End If
            If psd_ssanalysis.PerDirectLoanAdvGross.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerDirectLoanAdvGross] = {0}", db.BuildParameterName("PerDirectLoanAdvGross"))
            End If
            If psd_ssanalysis.CummLnLossProv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CummLnLossProv] = {0}", db.BuildParameterName("CummLnLossProv"))
            End If
            If psd_ssanalysis.PerCummLnLossProv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCummLnLossProv] = {0}", db.BuildParameterName("PerCummLnLossProv"))
            End If
            If psd_ssanalysis.DirectLnAdvNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[DirectLnAdvNet] = {0}", db.BuildParameterName("DirectLnAdvNet"))
            End If
            If psd_ssanalysis.PerDirectLnAdvNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerDirectLnAdvNet] = {0}", db.BuildParameterName("PerDirectLnAdvNet"))
            End If
            If psd_ssanalysis.AdvUndFinLeaseNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[AdvUndFinLeaseNet] = {0}", db.BuildParameterName("AdvUndFinLeaseNet"))
            End If
            If psd_ssanalysis.PerAdvUndFinLeaseNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerAdvUndFinLeaseNet] = {0}", db.BuildParameterName("PerAdvUndFinLeaseNet"))
            End If
            If psd_ssanalysis.TotalLoanNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotalLoanNet] = {0}", db.BuildParameterName("TotalLoanNet"))
            End If
            If psd_ssanalysis.PerTotalLoanNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotalLoanNet] = {0}", db.BuildParameterName("PerTotalLoanNet"))
            End If
            If psd_ssanalysis.IntRecvAccInc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IntRecvAccInc] = {0}", db.BuildParameterName("IntRecvAccInc"))
            End If
            If psd_ssanalysis.PerIntRecvAccInc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIntRecvAccInc] = {0}", db.BuildParameterName("PerIntRecvAccInc"))
            End If
            If psd_ssanalysis.OthFacilities.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthFacilities] = {0}", db.BuildParameterName("OthFacilities"))
            End If
            If psd_ssanalysis.PerOthFacilities.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthFacilities] = {0}", db.BuildParameterName("PerOthFacilities"))
            End If
            If psd_ssanalysis.PrePayments.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PrePayments] = {0}", db.BuildParameterName("PrePayments"))
            End If
            If psd_ssanalysis.PerPrePayments.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPrePayments] = {0}", db.BuildParameterName("PerPrePayments"))
            End If
            If psd_ssanalysis.IntPaidAdv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IntPaidAdv] = {0}", db.BuildParameterName("IntPaidAdv"))
            End If
            If psd_ssanalysis.PerIntPaidAdv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIntPaidAdv] = {0}", db.BuildParameterName("PerIntPaidAdv"))
            End If
            If psd_ssanalysis.OthAccRecv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthAccRecv] = {0}", db.BuildParameterName("OthAccRecv"))
            End If
            If psd_ssanalysis.PerOthAccRecv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthAccRecv] = {0}", db.BuildParameterName("PerOthAccRecv"))
            End If
            If psd_ssanalysis.ProvDoubtAcc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ProvDoubtAcc] = {0}", db.BuildParameterName("ProvDoubtAcc"))
            End If
            If psd_ssanalysis.PerProvDoubtAcc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerProvDoubtAcc] = {0}", db.BuildParameterName("PerProvDoubtAcc"))
            End If
            If psd_ssanalysis.TotalOthAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotalOthAssets] = {0}", db.BuildParameterName("TotalOthAssets"))
            End If
            If psd_ssanalysis.PerTotalOthAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotalOthAssets] = {0}", db.BuildParameterName("PerTotalOthAssets"))
            End If
            If psd_ssanalysis.RestrictFunds.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[RestrictFunds] = {0}", db.BuildParameterName("RestrictFunds"))
            End If
            If psd_ssanalysis.PerRestrictFunds.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerRestrictFunds] = {0}", db.BuildParameterName("PerRestrictFunds"))
            End If
            If psd_ssanalysis.UndConsSubAssoc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[UndConsSubAssoc] = {0}", db.BuildParameterName("UndConsSubAssoc"))
            End If
            If psd_ssanalysis.PerUndConsSubAssoc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerUndConsSubAssoc] = {0}", db.BuildParameterName("PerUndConsSubAssoc"))
            End If
            If psd_ssanalysis.OthLngTrmInvst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthLngTrmInvst] = {0}", db.BuildParameterName("OthLngTrmInvst"))
            End If
            If psd_ssanalysis.PerOthLngTrmInvst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthLngTrmInvst] = {0}", db.BuildParameterName("PerOthLngTrmInvst"))
            End If
            If psd_ssanalysis.TotOthLngTrmAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotOthLngTrmAssets] = {0}", db.BuildParameterName("TotOthLngTrmAssets"))
            End If
            If psd_ssanalysis.PerTotOthLngTrmAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotOthLngTrmAssets] = {0}", db.BuildParameterName("PerTotOthLngTrmAssets"))
            End If
            If psd_ssanalysis.FxdAsstOpLease.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[FxdAsstOpLease] = {0}", db.BuildParameterName("FxdAsstOpLease"))
            End If
            If psd_ssanalysis.PerFxdAsstOpLease.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerFxdAsstOpLease] = {0}", db.BuildParameterName("PerFxdAsstOpLease"))
            End If
            If psd_ssanalysis.PPEForOwn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PPEForOwn] = {0}", db.BuildParameterName("PPEForOwn"))
            End If
            If psd_ssanalysis.PerPPEForOwn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPPEForOwn] = {0}", db.BuildParameterName("PerPPEForOwn"))
            End If
            If psd_ssanalysis.GwillOthIntAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[GwillOthIntAsst] = {0}", db.BuildParameterName("GwillOthIntAsst"))
            End If
            If psd_ssanalysis.PerGwillOthIntAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerGwillOthIntAsst] = {0}", db.BuildParameterName("PerGwillOthIntAsst"))
            End If
            If psd_ssanalysis.TotFxdAsstIntan.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotFxdAsstIntan] = {0}", db.BuildParameterName("TotFxdAsstIntan"))
            End If
            If psd_ssanalysis.PerTotFxdAsstIntan.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotFxdAsstIntan] = {0}", db.BuildParameterName("PerTotFxdAsstIntan"))
            End If
            If psd_ssanalysis.TotalAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotalAssets] = {0}", db.BuildParameterName("TotalAssets"))
            End If
            If psd_ssanalysis.PerTotalAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotalAssets] = {0}", db.BuildParameterName("PerTotalAssets"))
            End If
            If psd_ssanalysis.AccDirCrSubAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[AccDirCrSubAsst] = {0}", db.BuildParameterName("AccDirCrSubAsst"))
            End If
            If psd_ssanalysis.PerAccDirCrSubAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerAccDirCrSubAsst] = {0}", db.BuildParameterName("PerAccDirCrSubAsst"))
            End If
            If psd_ssanalysis.GrntIndemnitiesAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[GrntIndemnitiesAsst] = {0}", db.BuildParameterName("GrntIndemnitiesAsst"))
            End If
            If psd_ssanalysis.PerGrntIndemnitiesAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerGrntIndemnitiesAsst] = {0}", db.BuildParameterName("PerGrntIndemnitiesAsst"))
            End If
            If psd_ssanalysis.OthContingentAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthContingentAsst] = {0}", db.BuildParameterName("OthContingentAsst"))
            End If
            If psd_ssanalysis.PerOthContingentAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthContingentAsst] = {0}", db.BuildParameterName("PerOthContingentAsst"))
            End If
            If psd_ssanalysis.TotContingentAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotContingentAsst] = {0}", db.BuildParameterName("TotContingentAsst"))
            End If
            If psd_ssanalysis.PerTotContingentAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotContingentAsst] = {0}", db.BuildParameterName("PerTotContingentAsst"))
            End If
            If psd_ssanalysis.TotAsstContingent.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotAsstContingent] = {0}", db.BuildParameterName("TotAsstContingent"))
            End If
            If psd_ssanalysis.PerTotAsstContingent.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotAsstContingent] = {0}", db.BuildParameterName("PerTotAsstContingent"))
            End If
            If psd_ssanalysis.ShareCapital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ShareCapital] = {0}", db.BuildParameterName("ShareCapital"))
            End If
            If psd_ssanalysis.PerShareCapital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerShareCapital] = {0}", db.BuildParameterName("PerShareCapital"))
            End If
            If psd_ssanalysis.SharePremimum.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SharePremimum] = {0}", db.BuildParameterName("SharePremimum"))
            End If
            If psd_ssanalysis.PerSharePremimum.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSharePremimum] = {0}", db.BuildParameterName("PerSharePremimum"))
            End If
            If psd_ssanalysis.StatReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[StatReserve] = {0}", db.BuildParameterName("StatReserve"))
            End If
            If psd_ssanalysis.PerStatReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerStatReserve] = {0}", db.BuildParameterName("PerStatReserve"))
            End If
            If psd_ssanalysis.ExDiffReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ExDiffReserve] = {0}", db.BuildParameterName("ExDiffReserve"))
            End If
            If psd_ssanalysis.PerExDiffReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerExDiffReserve] = {0}", db.BuildParameterName("PerExDiffReserve"))
            End If
            If psd_ssanalysis.DepForShares.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[DepForShares] = {0}", db.BuildParameterName("DepForShares"))
            End If
            If psd_ssanalysis.PerDepForShares.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerDepForShares] = {0}", db.BuildParameterName("PerDepForShares"))
            End If
            If psd_ssanalysis.ReserveForBonus.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ReserveForBonus] = {0}", db.BuildParameterName("ReserveForBonus"))
            End If
            If psd_ssanalysis.PerReserveForBonus.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerReserveForBonus] = {0}", db.BuildParameterName("PerReserveForBonus"))
            End If
            If psd_ssanalysis.ReserveForGeneral.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ReserveForGeneral] = {0}", db.BuildParameterName("ReserveForGeneral"))
            End If
            If psd_ssanalysis.PerReserveForGeneral.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerReserveForGeneral] = {0}", db.BuildParameterName("PerReserveForGeneral"))
            End If
            If psd_ssanalysis.Tier1Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[Tier1Capital] = {0}", db.BuildParameterName("Tier1Capital"))
            End If
            If psd_ssanalysis.PerTier1Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTier1Capital] = {0}", db.BuildParameterName("PerTier1Capital"))
            End If
            If psd_ssanalysis.RevalueSurplus.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[RevalueSurplus] = {0}", db.BuildParameterName("RevalueSurplus"))
            End If
            If psd_ssanalysis.PerRevalueSurplus.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerRevalueSurplus] = {0}", db.BuildParameterName("PerRevalueSurplus"))
            End If
            If psd_ssanalysis.RedeemShare.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[RedeemShare] = {0}", db.BuildParameterName("RedeemShare"))
            End If
            If psd_ssanalysis.PerRedeemShare.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerRedeemShare] = {0}", db.BuildParameterName("PerRedeemShare"))
            End If
            If psd_ssanalysis.OthLngTrmLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthLngTrmLiab] = {0}", db.BuildParameterName("OthLngTrmLiab"))
            End If
            If psd_ssanalysis.PerOthLngTrmLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthLngTrmLiab] = {0}", db.BuildParameterName("PerOthLngTrmLiab"))
            End If
            If psd_ssanalysis.Tier2Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[Tier2Capital] = {0}", db.BuildParameterName("Tier2Capital"))
            End If
            If psd_ssanalysis.PerTier2Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTier2Capital] = {0}", db.BuildParameterName("PerTier2Capital"))
            End If
            If psd_ssanalysis.DmndCurrAcc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[DmndCurrAcc] = {0}", db.BuildParameterName("DmndCurrAcc"))
            End If
            If psd_ssanalysis.PerDmndCurrAcc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerDmndCurrAcc] = {0}", db.BuildParameterName("PerDmndCurrAcc"))
            End If
            If psd_ssanalysis.SavingAccount.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SavingAccount] = {0}", db.BuildParameterName("SavingAccount"))
            End If
            If psd_ssanalysis.PerSavingAccount.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSavingAccount] = {0}", db.BuildParameterName("PerSavingAccount"))
            End If
            If psd_ssanalysis.Time_.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[Time_] = {0}", db.BuildParameterName("Time_"))
            End If
            If psd_ssanalysis.PerTime.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTime] = {0}", db.BuildParameterName("PerTime"))
            End If
            If psd_ssanalysis.InterBankTakings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[InterBankTakings] = {0}", db.BuildParameterName("InterBankTakings"))
            End If
            If psd_ssanalysis.PerInterBankTakings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerInterBankTakings] = {0}", db.BuildParameterName("PerInterBankTakings"))
            End If
            If psd_ssanalysis.CustFxBalance.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CustFxBalance] = {0}", db.BuildParameterName("CustFxBalance"))
            End If
            If psd_ssanalysis.PerCustFxBalance.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCustFxBalance] = {0}", db.BuildParameterName("PerCustFxBalance"))
            End If
            If psd_ssanalysis.TotDepLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotDepLiab] = {0}", db.BuildParameterName("TotDepLiab"))
            End If
            If psd_ssanalysis.PerTotDepLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotDepLiab] = {0}", db.BuildParameterName("PerTotDepLiab"))
            End If
            If psd_ssanalysis.AccrRebates.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[AccrRebates] = {0}", db.BuildParameterName("AccrRebates"))
            End If
            If psd_ssanalysis.PerAccrRebates.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerAccrRebates] = {0}", db.BuildParameterName("PerAccrRebates"))
            End If
            If psd_ssanalysis.UnEarnIntDisc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[UnEarnIntDisc] = {0}", db.BuildParameterName("UnEarnIntDisc"))
            End If
            If psd_ssanalysis.PerUnEarnIntDisc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerUnEarnIntDisc] = {0}", db.BuildParameterName("PerUnEarnIntDisc"))
            End If
            If psd_ssanalysis.ProvForContigen.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ProvForContigen] = {0}", db.BuildParameterName("ProvForContigen"))
            End If
            If psd_ssanalysis.PerProvForContigen.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerProvForContigen] = {0}", db.BuildParameterName("PerProvForContigen"))
            End If
            If psd_ssanalysis.TaxPayable.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TaxPayable] = {0}", db.BuildParameterName("TaxPayable"))
            End If
            If psd_ssanalysis.PerTaxPayable.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTaxPayable] = {0}", db.BuildParameterName("PerTaxPayable"))
            End If
            If psd_ssanalysis.DividendPayable.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[DividendPayable] = {0}", db.BuildParameterName("DividendPayable"))
            End If
            If psd_ssanalysis.PerDividendPayable.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerDividendPayable] = {0}", db.BuildParameterName("PerDividendPayable"))
            End If
            If psd_ssanalysis.OthAccPayable.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthAccPayable] = {0}", db.BuildParameterName("OthAccPayable"))
            End If
            If psd_ssanalysis.PerOthAccPayable.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthAccPayable] = {0}", db.BuildParameterName("PerOthAccPayable"))
            End If
            If psd_ssanalysis.TotOthLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotOthLiab] = {0}", db.BuildParameterName("TotOthLiab"))
            End If
            If psd_ssanalysis.PerTotOthLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotOthLiab] = {0}", db.BuildParameterName("PerTotOthLiab"))
            End If
            If psd_ssanalysis.TotCapLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotCapLiab] = {0}", db.BuildParameterName("TotCapLiab"))
            End If
            If psd_ssanalysis.PerTotCapLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotCapLiab] = {0}", db.BuildParameterName("PerTotCapLiab"))
            End If
            If psd_ssanalysis.AccDirCrSubCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[AccDirCrSubCont] = {0}", db.BuildParameterName("AccDirCrSubCont"))
            End If
            If psd_ssanalysis.PerAccDirCrSubCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerAccDirCrSubCont] = {0}", db.BuildParameterName("PerAccDirCrSubCont"))
            End If
            If psd_ssanalysis.GrntIndemnitiesCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[GrntIndemnitiesCont] = {0}", db.BuildParameterName("GrntIndemnitiesCont"))
            End If
            If psd_ssanalysis.PerGrntIndemnitiesCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerGrntIndemnitiesCont] = {0}", db.BuildParameterName("PerGrntIndemnitiesCont"))
            End If
            If psd_ssanalysis.OthContingents.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OthContingents] = {0}", db.BuildParameterName("OthContingents"))
            End If
            If psd_ssanalysis.PerOthContingents.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOthContingents] = {0}", db.BuildParameterName("PerOthContingents"))
            End If
            If psd_ssanalysis.TotContLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotContLiab] = {0}", db.BuildParameterName("TotContLiab"))
            End If
            If psd_ssanalysis.PerTotContLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotContLiab] = {0}", db.BuildParameterName("PerTotContLiab"))
            End If
            If psd_ssanalysis.TotCapLiabCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotCapLiabCont] = {0}", db.BuildParameterName("TotCapLiabCont"))
            End If
            If psd_ssanalysis.PerTotCapLiabCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotCapLiabCont] = {0}", db.BuildParameterName("PerTotCapLiabCont"))
            End If
            If psd_ssanalysis.Check_.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[Check_] = {0}", db.BuildParameterName("Check_"))
            End If
            If psd_ssanalysis.PerCheck_.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCheck_] = {0}", db.BuildParameterName("PerCheck_"))
            End If
            If psd_ssanalysis.INCSTIntIncome.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTIntIncome] = {0}", db.BuildParameterName("INCSTIntIncome"))
            End If
            If psd_ssanalysis.PerINCSTIntIncome.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTIntIncome] = {0}", db.BuildParameterName("PerINCSTIntIncome"))
            End If
            If psd_ssanalysis.INCSTIntExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTIntExpenses] = {0}", db.BuildParameterName("INCSTIntExpenses"))
            End If
            If psd_ssanalysis.PerINCSTIntExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTIntExpenses] = {0}", db.BuildParameterName("PerINCSTIntExpenses"))
            End If
            If psd_ssanalysis.NetIntMarginB4LL.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NetIntMarginB4LL] = {0}", db.BuildParameterName("NetIntMarginB4LL"))
            End If
            If psd_ssanalysis.PerNetIntMarginB4LL.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNetIntMarginB4LL] = {0}", db.BuildParameterName("PerNetIntMarginB4LL"))
            End If
            If psd_ssanalysis.LnLossExpRecov.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LnLossExpRecov] = {0}", db.BuildParameterName("LnLossExpRecov"))
            End If
            If psd_ssanalysis.PerLnLossExpRecov.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLnLossExpRecov] = {0}", db.BuildParameterName("PerLnLossExpRecov"))
            End If
            If psd_ssanalysis.NetIntMarginAfterLL.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NetIntMarginAfterLL] = {0}", db.BuildParameterName("NetIntMarginAfterLL"))
            End If
            If psd_ssanalysis.PerNetIntMarginAfterLL.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNetIntMarginAfterLL] = {0}", db.BuildParameterName("PerNetIntMarginAfterLL"))
            End If
            If psd_ssanalysis.INCSTFrgnExchange.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTFrgnExchange] = {0}", db.BuildParameterName("INCSTFrgnExchange"))
            End If
            If psd_ssanalysis.PerINCSTFrgnExchange.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTFrgnExchange] = {0}", db.BuildParameterName("PerINCSTFrgnExchange"))
            End If
            If psd_ssanalysis.INCSTCommissions.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTCommissions] = {0}", db.BuildParameterName("INCSTCommissions"))
            End If
            If psd_ssanalysis.PerINCSTCommissions.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTCommissions] = {0}", db.BuildParameterName("PerINCSTCommissions"))
            End If
            If psd_ssanalysis.INCSTFeesOthIncome.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTFeesOthIncome] = {0}", db.BuildParameterName("INCSTFeesOthIncome"))
            End If
            If psd_ssanalysis.PerINCSTFeesOthIncome.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTFeesOthIncome] = {0}", db.BuildParameterName("PerINCSTFeesOthIncome"))
            End If
            If psd_ssanalysis.NetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NetEarnings] = {0}", db.BuildParameterName("NetEarnings"))
            End If
            If psd_ssanalysis.PerNetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNetEarnings] = {0}", db.BuildParameterName("PerNetEarnings"))
            End If
            If psd_ssanalysis.INCSTStaffCost.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTStaffCost] = {0}", db.BuildParameterName("INCSTStaffCost"))
            End If
            If psd_ssanalysis.PerINCSTStaffCost.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTStaffCost] = {0}", db.BuildParameterName("PerINCSTStaffCost"))
            End If
            If psd_ssanalysis.INCSTDepExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTDepExpenses] = {0}", db.BuildParameterName("INCSTDepExpenses"))
            End If
            If psd_ssanalysis.PerINCSTDepExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTDepExpenses] = {0}", db.BuildParameterName("PerINCSTDepExpenses"))
            End If
            If psd_ssanalysis.INCSTOthOpExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTOthOpExpenses] = {0}", db.BuildParameterName("INCSTOthOpExpenses"))
            End If
            If psd_ssanalysis.PerINCSTOthOpExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTOthOpExpenses] = {0}", db.BuildParameterName("PerINCSTOthOpExpenses"))
            End If
            If psd_ssanalysis.OperExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[OperExpenses] = {0}", db.BuildParameterName("OperExpenses"))
            End If
            If psd_ssanalysis.PerOperExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerOperExpenses] = {0}", db.BuildParameterName("PerOperExpenses"))
            End If
            If psd_ssanalysis.ProfitB4UnusualTax.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ProfitB4UnusualTax] = {0}", db.BuildParameterName("ProfitB4UnusualTax"))
            End If
            If psd_ssanalysis.PerProfitB4UnusualTax.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerProfitB4UnusualTax] = {0}", db.BuildParameterName("PerProfitB4UnusualTax"))
            End If
            If psd_ssanalysis.INCSTUnusualIncome.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTUnusualIncome] = {0}", db.BuildParameterName("INCSTUnusualIncome"))
            End If
            If psd_ssanalysis.PerINCSTUnusualIncome.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTUnusualIncome] = {0}", db.BuildParameterName("PerINCSTUnusualIncome"))
            End If
            If psd_ssanalysis.INCSTUnusualExp.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTUnusualExp] = {0}", db.BuildParameterName("INCSTUnusualExp"))
            End If
            If psd_ssanalysis.PerINCSTUnusualExp.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTUnusualExp] = {0}", db.BuildParameterName("PerINCSTUnusualExp"))
            End If
            If psd_ssanalysis.ProfitB4TaxAfUsuItem.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[ProfitB4TaxAfUsuItem] = {0}", db.BuildParameterName("ProfitB4TaxAfUsuItem"))
            End If
            If psd_ssanalysis.PerProfitB4TaxAfUsuItem.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerProfitB4TaxAfUsuItem] = {0}", db.BuildParameterName("PerProfitB4TaxAfUsuItem"))
            End If
            If psd_ssanalysis.INCSTTaxExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTTaxExpenses] = {0}", db.BuildParameterName("INCSTTaxExpenses"))
            End If
            If psd_ssanalysis.PerINCSTTaxExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTTaxExpenses] = {0}", db.BuildParameterName("PerINCSTTaxExpenses"))
            End If
            If psd_ssanalysis.INCSTProfitAftTax.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTProfitAftTax] = {0}", db.BuildParameterName("INCSTProfitAftTax"))
            End If
            If psd_ssanalysis.PerINCSTProfitAftTax.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTProfitAftTax] = {0}", db.BuildParameterName("PerINCSTProfitAftTax"))
            End If
            If psd_ssanalysis.INCSTStatResv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTStatResv] = {0}", db.BuildParameterName("INCSTStatResv"))
            End If
            If psd_ssanalysis.PerINCSTStatResv.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTStatResv] = {0}", db.BuildParameterName("PerINCSTStatResv"))
            End If
            If psd_ssanalysis.INCSTDebRedReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTDebRedReserve] = {0}", db.BuildParameterName("INCSTDebRedReserve"))
            End If
            If psd_ssanalysis.PerINCSTDebRedReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTDebRedReserve] = {0}", db.BuildParameterName("PerINCSTDebRedReserve"))
            End If
            If psd_ssanalysis.INCSTPropDividend.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTPropDividend] = {0}", db.BuildParameterName("INCSTPropDividend"))
            End If
            If psd_ssanalysis.PerINCSTPropDividend.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTPropDividend] = {0}", db.BuildParameterName("PerINCSTPropDividend"))
            End If
            If psd_ssanalysis.INCSTScripIssues.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTScripIssues] = {0}", db.BuildParameterName("INCSTScripIssues"))
            End If
            If psd_ssanalysis.PerINCSTScripIssues.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTScripIssues] = {0}", db.BuildParameterName("PerINCSTScripIssues"))
            End If
            If psd_ssanalysis.INCSTBonusIssue.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTBonusIssue] = {0}", db.BuildParameterName("INCSTBonusIssue"))
            End If
            If psd_ssanalysis.PerINCSTBonusIssue.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTBonusIssue] = {0}", db.BuildParameterName("PerINCSTBonusIssue"))
            End If
            If psd_ssanalysis.INCSTRetainedProfit.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTRetainedProfit] = {0}", db.BuildParameterName("INCSTRetainedProfit"))
            End If
            If psd_ssanalysis.PerINCSTRetainedProfit.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTRetainedProfit] = {0}", db.BuildParameterName("PerINCSTRetainedProfit"))
            End If
            If psd_ssanalysis.INCSTRetainedProfitBF.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTRetainedProfitBF] = {0}", db.BuildParameterName("INCSTRetainedProfitBF"))
            End If
            If psd_ssanalysis.PerINCSTRetainedProfitBF.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTRetainedProfitBF] = {0}", db.BuildParameterName("PerINCSTRetainedProfitBF"))
            End If
            If psd_ssanalysis.INCSTRetainedProfitCF.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTRetainedProfitCF] = {0}", db.BuildParameterName("INCSTRetainedProfitCF"))
            End If
            If psd_ssanalysis.PerINCSTRetainedProfitCF.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTRetainedProfitCF] = {0}", db.BuildParameterName("PerINCSTRetainedProfitCF"))
            End If
            If psd_ssanalysis.INCSTCheck.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTCheck] = {0}", db.BuildParameterName("INCSTCheck"))
            End If
            If psd_ssanalysis.PerINCSTCheck.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTCheck] = {0}", db.BuildParameterName("PerINCSTCheck"))
            End If
            If psd_ssanalysis.INCSTGrossEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[INCSTGrossEarnings] = {0}", db.BuildParameterName("INCSTGrossEarnings"))
            End If
            If psd_ssanalysis.PerINCSTGrossEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerINCSTGrossEarnings] = {0}", db.BuildParameterName("PerINCSTGrossEarnings"))
            End If
            If psd_ssanalysis.PRNetIntMargin.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRNetIntMargin] = {0}", db.BuildParameterName("PRNetIntMargin"))
            End If
            If psd_ssanalysis.PerPRNetIntMargin.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRNetIntMargin] = {0}", db.BuildParameterName("PerPRNetIntMargin"))
            End If
            If psd_ssanalysis.PRLLExpByIntInc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRLLExpByIntInc] = {0}", db.BuildParameterName("PRLLExpByIntInc"))
            End If
            If psd_ssanalysis.PerPRLLExpByIntInc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRLLExpByIntInc] = {0}", db.BuildParameterName("PerPRLLExpByIntInc"))
            End If
            If psd_ssanalysis.PROpExpByNetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PROpExpByNetEarnings] = {0}", db.BuildParameterName("PROpExpByNetEarnings"))
            End If
            If psd_ssanalysis.PerPROpExpByNetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPROpExpByNetEarnings] = {0}", db.BuildParameterName("PerPROpExpByNetEarnings"))
            End If
            If psd_ssanalysis.PRReturnOnAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRReturnOnAssets] = {0}", db.BuildParameterName("PRReturnOnAssets"))
            End If
            If psd_ssanalysis.PerPRReturnOnAssets.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRReturnOnAssets] = {0}", db.BuildParameterName("PerPRReturnOnAssets"))
            End If
            If psd_ssanalysis.PRReturnOnEquity.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRReturnOnEquity] = {0}", db.BuildParameterName("PRReturnOnEquity"))
            End If
            If psd_ssanalysis.PerPRReturnOnEquity.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRReturnOnEquity] = {0}", db.BuildParameterName("PerPRReturnOnEquity"))
            End If
            If psd_ssanalysis.PRNetIntIncByTotLnNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRNetIntIncByTotLnNet] = {0}", db.BuildParameterName("PRNetIntIncByTotLnNet"))
            End If
            If psd_ssanalysis.PerPRNetIntIncByTotLnNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRNetIntIncByTotLnNet] = {0}", db.BuildParameterName("PerPRNetIntIncByTotLnNet"))
            End If
            If psd_ssanalysis.PRBreakEvenYield.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRBreakEvenYield] = {0}", db.BuildParameterName("PRBreakEvenYield"))
            End If
            If psd_ssanalysis.PerPRBreakEvenYield.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRBreakEvenYield] = {0}", db.BuildParameterName("PerPRBreakEvenYield"))
            End If
            If psd_ssanalysis.PRGrossEarnAsstYield.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRGrossEarnAsstYield] = {0}", db.BuildParameterName("PRGrossEarnAsstYield"))
            End If
            If psd_ssanalysis.PerPRGrossEarnAsstYield.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRGrossEarnAsstYield] = {0}", db.BuildParameterName("PerPRGrossEarnAsstYield"))
            End If
            If psd_ssanalysis.PROthIncByAdjOpInc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PROthIncByAdjOpInc] = {0}", db.BuildParameterName("PROthIncByAdjOpInc"))
            End If
            If psd_ssanalysis.PerPROthIncByAdjOpInc.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPROthIncByAdjOpInc] = {0}", db.BuildParameterName("PerPROthIncByAdjOpInc"))
            End If
            If psd_ssanalysis.PRIntExpByTotLnNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PRIntExpByTotLnNet] = {0}", db.BuildParameterName("PRIntExpByTotLnNet"))
            End If
            If psd_ssanalysis.PerPRIntExpByTotLnNet.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPRIntExpByTotLnNet] = {0}", db.BuildParameterName("PerPRIntExpByTotLnNet"))
            End If
            If psd_ssanalysis.LRTotLnByTotAsstCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRTotLnByTotAsstCont] = {0}", db.BuildParameterName("LRTotLnByTotAsstCont"))
            End If
            If psd_ssanalysis.PerLRTotLnByTotAsstCont.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRTotLnByTotAsstCont] = {0}", db.BuildParameterName("PerLRTotLnByTotAsstCont"))
            End If
            If psd_ssanalysis.LRTotLnByTotDepLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRTotLnByTotDepLiab] = {0}", db.BuildParameterName("LRTotLnByTotDepLiab"))
            End If
            If psd_ssanalysis.PerLRTotLnByTotDepLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRTotLnByTotDepLiab] = {0}", db.BuildParameterName("PerLRTotLnByTotDepLiab"))
            End If
            If psd_ssanalysis.LRBalByTotDepLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRBalByTotDepLiab] = {0}", db.BuildParameterName("LRBalByTotDepLiab"))
            End If
            If psd_ssanalysis.PerLRBalByTotDepLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRBalByTotDepLiab] = {0}", db.BuildParameterName("PerLRBalByTotDepLiab"))
            End If
            If psd_ssanalysis.LRDmndDepByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRDmndDepByTotDep] = {0}", db.BuildParameterName("LRDmndDepByTotDep"))
            End If
            If psd_ssanalysis.PerLRDmndDepByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRDmndDepByTotDep] = {0}", db.BuildParameterName("PerLRDmndDepByTotDep"))
            End If
            If psd_ssanalysis.LRSavDepByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRSavDepByTotDep] = {0}", db.BuildParameterName("LRSavDepByTotDep"))
            End If
            If psd_ssanalysis.PerLRSavDepByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRSavDepByTotDep] = {0}", db.BuildParameterName("PerLRSavDepByTotDep"))
            End If
            If psd_ssanalysis.LRTimeDepByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRTimeDepByTotDep] = {0}", db.BuildParameterName("LRTimeDepByTotDep"))
            End If
            If psd_ssanalysis.PerLRTimeDepByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRTimeDepByTotDep] = {0}", db.BuildParameterName("PerLRTimeDepByTotDep"))
            End If
            If psd_ssanalysis.LRFrgnBBalByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRFrgnBBalByTotDep] = {0}", db.BuildParameterName("LRFrgnBBalByTotDep"))
            End If
            If psd_ssanalysis.PerLRFrgnBBalByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRFrgnBBalByTotDep] = {0}", db.BuildParameterName("PerLRFrgnBBalByTotDep"))
            End If
            If psd_ssanalysis.LRCustFxdBalByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRCustFxdBalByTotDep] = {0}", db.BuildParameterName("LRCustFxdBalByTotDep"))
            End If
            If psd_ssanalysis.PerLRCustFxdBalByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRCustFxdBalByTotDep] = {0}", db.BuildParameterName("PerLRCustFxdBalByTotDep"))
            End If
            If psd_ssanalysis.LRLiquidRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRLiquidRatio] = {0}", db.BuildParameterName("LRLiquidRatio"))
            End If
            If psd_ssanalysis.PerLRLiquidRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRLiquidRatio] = {0}", db.BuildParameterName("PerLRLiquidRatio"))
            End If
            If psd_ssanalysis.LRFundingRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRFundingRatio] = {0}", db.BuildParameterName("LRFundingRatio"))
            End If
            If psd_ssanalysis.PerLRFundingRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRFundingRatio] = {0}", db.BuildParameterName("PerLRFundingRatio"))
            End If
            If psd_ssanalysis.LRLrgLiabDependence.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LRLrgLiabDependence] = {0}", db.BuildParameterName("LRLrgLiabDependence"))
            End If
            If psd_ssanalysis.PerLRLrgLiabDependence.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLRLrgLiabDependence] = {0}", db.BuildParameterName("PerLRLrgLiabDependence"))
            End If
            If psd_ssanalysis.MPDLUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPDLUnd1Month] = {0}", db.BuildParameterName("MPDLUnd1Month"))
            End If
            If psd_ssanalysis.PerMPDLUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPDLUnd1Month] = {0}", db.BuildParameterName("PerMPDLUnd1Month"))
            End If
            If psd_ssanalysis.MPDL1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPDL1To3Months] = {0}", db.BuildParameterName("MPDL1To3Months"))
            End If
            If psd_ssanalysis.PerMPDL1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPDL1To3Months] = {0}", db.BuildParameterName("PerMPDL1To3Months"))
            End If
            If psd_ssanalysis.MPDL3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPDL3To6Months] = {0}", db.BuildParameterName("MPDL3To6Months"))
            End If
            If psd_ssanalysis.PerMPDL3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPDL3To6Months] = {0}", db.BuildParameterName("PerMPDL3To6Months"))
            End If
            If psd_ssanalysis.MPDL6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPDL6To12Months] = {0}", db.BuildParameterName("MPDL6To12Months"))
            End If
            If psd_ssanalysis.PerMPDL6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPDL6To12Months] = {0}", db.BuildParameterName("PerMPDL6To12Months"))
            End If
            If psd_ssanalysis.MPDLOvr12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPDLOvr12Months] = {0}", db.BuildParameterName("MPDLOvr12Months"))
            End If
            If psd_ssanalysis.PerMPDLOvr12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPDLOvr12Months] = {0}", db.BuildParameterName("PerMPDLOvr12Months"))
            End If
            If psd_ssanalysis.TotalLiabilities.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotalLiabilities] = {0}", db.BuildParameterName("TotalLiabilities"))
            End If
            If psd_ssanalysis.PerTotalLiabilities.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotalLiabilities] = {0}", db.BuildParameterName("PerTotalLiabilities"))
            End If
            If psd_ssanalysis.MPLAUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPLAUnd1Month] = {0}", db.BuildParameterName("MPLAUnd1Month"))
            End If
            If psd_ssanalysis.PerMPLAUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPLAUnd1Month] = {0}", db.BuildParameterName("PerMPLAUnd1Month"))
            End If
            If psd_ssanalysis.MPLA1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPLA1To3Months] = {0}", db.BuildParameterName("MPLA1To3Months"))
            End If
            If psd_ssanalysis.PerMPLA1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPLA1To3Months] = {0}", db.BuildParameterName("PerMPLA1To3Months"))
            End If
            If psd_ssanalysis.MPLA3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPLA3To6Months] = {0}", db.BuildParameterName("MPLA3To6Months"))
            End If
            If psd_ssanalysis.PerMPLA3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPLA3To6Months] = {0}", db.BuildParameterName("PerMPLA3To6Months"))
            End If
            If psd_ssanalysis.MPLA6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPLA6To12Months] = {0}", db.BuildParameterName("MPLA6To12Months"))
            End If
            If psd_ssanalysis.PerMPLA6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPLA6To12Months] = {0}", db.BuildParameterName("PerMPLA6To12Months"))
            End If
            If psd_ssanalysis.MPLA1To3Years.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPLA1To3Years] = {0}", db.BuildParameterName("MPLA1To3Years"))
            End If
            If psd_ssanalysis.PerMPLA1To3Years.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPLA1To3Years] = {0}", db.BuildParameterName("PerMPLA1To3Years"))
            End If
            If psd_ssanalysis.MPLAOvr3Years.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MPLAOvr3Years] = {0}", db.BuildParameterName("MPLAOvr3Years"))
            End If
            If psd_ssanalysis.PerMPLAOvr3Years.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMPLAOvr3Years] = {0}", db.BuildParameterName("PerMPLAOvr3Years"))
            End If
            If psd_ssanalysis.TotLoanAdvances.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotLoanAdvances] = {0}", db.BuildParameterName("TotLoanAdvances"))
            End If
            If psd_ssanalysis.PerTotLoanAdvances.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotLoanAdvances] = {0}", db.BuildParameterName("PerTotLoanAdvances"))
            End If
            If psd_ssanalysis.CCIUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CCIUnd1Month] = {0}", db.BuildParameterName("CCIUnd1Month"))
            End If
            If psd_ssanalysis.PerCCIUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCCIUnd1Month] = {0}", db.BuildParameterName("PerCCIUnd1Month"))
            End If
            If psd_ssanalysis.CCI1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CCI1To3Months] = {0}", db.BuildParameterName("CCI1To3Months"))
            End If
            If psd_ssanalysis.PerCCI1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCCI1To3Months] = {0}", db.BuildParameterName("PerCCI1To3Months"))
            End If
            If psd_ssanalysis.CCI3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CCI3To6Months] = {0}", db.BuildParameterName("CCI3To6Months"))
            End If
            If psd_ssanalysis.PerCCI3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCCI3To6Months] = {0}", db.BuildParameterName("PerCCI3To6Months"))
            End If
            If psd_ssanalysis.CCI6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CCI6To12Months] = {0}", db.BuildParameterName("CCI6To12Months"))
            End If
            If psd_ssanalysis.PerCCI6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCCI6To12Months] = {0}", db.BuildParameterName("PerCCI6To12Months"))
            End If
            If psd_ssanalysis.CCIOvr12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CCIOvr12Months] = {0}", db.BuildParameterName("CCIOvr12Months"))
            End If
            If psd_ssanalysis.PerCCIOvr12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCCIOvr12Months] = {0}", db.BuildParameterName("PerCCIOvr12Months"))
            End If
            If psd_ssanalysis.MCCIUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MCCIUnd1Month] = {0}", db.BuildParameterName("MCCIUnd1Month"))
            End If
            If psd_ssanalysis.PerMCCIUnd1Month.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMCCIUnd1Month] = {0}", db.BuildParameterName("PerMCCIUnd1Month"))
            End If
            If psd_ssanalysis.MCCI1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MCCI1To3Months] = {0}", db.BuildParameterName("MCCI1To3Months"))
            End If
            If psd_ssanalysis.PerMCCI1To3Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMCCI1To3Months] = {0}", db.BuildParameterName("PerMCCI1To3Months"))
            End If
            If psd_ssanalysis.MCCI3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MCCI3To6Months] = {0}", db.BuildParameterName("MCCI3To6Months"))
            End If
            If psd_ssanalysis.PerMCCI3To6Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMCCI3To6Months] = {0}", db.BuildParameterName("PerMCCI3To6Months"))
            End If
            If psd_ssanalysis.MCCI6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MCCI6To12Months] = {0}", db.BuildParameterName("MCCI6To12Months"))
            End If
            If psd_ssanalysis.PerMCCI6To12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMCCI6To12Months] = {0}", db.BuildParameterName("PerMCCI6To12Months"))
            End If
            If psd_ssanalysis.MCCIOvr12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[MCCIOvr12Months] = {0}", db.BuildParameterName("MCCIOvr12Months"))
            End If
            If psd_ssanalysis.PerMCCIOvr12Months.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerMCCIOvr12Months] = {0}", db.BuildParameterName("PerMCCIOvr12Months"))
            End If
            If psd_ssanalysis.PerformingLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerformingLoans] = {0}", db.BuildParameterName("PerformingLoans"))
            End If
            If psd_ssanalysis.PerPerformingLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerPerformingLoans] = {0}", db.BuildParameterName("PerPerformingLoans"))
            End If
            If psd_ssanalysis.NPLSubStdLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NPLSubStdLoans] = {0}", db.BuildParameterName("NPLSubStdLoans"))
            End If
            If psd_ssanalysis.PerNPLSubStdLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNPLSubStdLoans] = {0}", db.BuildParameterName("PerNPLSubStdLoans"))
            End If
            If psd_ssanalysis.NPLDoubtLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NPLDoubtLoans] = {0}", db.BuildParameterName("NPLDoubtLoans"))
            End If
            If psd_ssanalysis.PerNPLDoubtLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNPLDoubtLoans] = {0}", db.BuildParameterName("PerNPLDoubtLoans"))
            End If
            If psd_ssanalysis.NPLLostLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NPLLostLoans] = {0}", db.BuildParameterName("NPLLostLoans"))
            End If
            If psd_ssanalysis.PerNPLLostLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNPLLostLoans] = {0}", db.BuildParameterName("PerNPLLostLoans"))
            End If
            If psd_ssanalysis.TotNonPerfLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotNonPerfLoans] = {0}", db.BuildParameterName("TotNonPerfLoans"))
            End If
            If psd_ssanalysis.PerTotNonPerfLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotNonPerfLoans] = {0}", db.BuildParameterName("PerTotNonPerfLoans"))
            End If
            If psd_ssanalysis.TotalLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[TotalLoans] = {0}", db.BuildParameterName("TotalLoans"))
            End If
            If psd_ssanalysis.PerTotalLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerTotalLoans] = {0}", db.BuildParameterName("PerTotalLoans"))
            End If
            If psd_ssanalysis.NPLByTotLnGross.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NPLByTotLnGross] = {0}", db.BuildParameterName("NPLByTotLnGross"))
            End If
            If psd_ssanalysis.PerNPLByTotLnGross.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNPLByTotLnGross] = {0}", db.BuildParameterName("PerNPLByTotLnGross"))
            End If
            If psd_ssanalysis.LLPByTotLnGross.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LLPByTotLnGross] = {0}", db.BuildParameterName("LLPByTotLnGross"))
            End If
            If psd_ssanalysis.PerLLPByTotLnGross.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLLPByTotLnGross] = {0}", db.BuildParameterName("PerLLPByTotLnGross"))
            End If
            If psd_ssanalysis.LLPByNPL.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LLPByNPL] = {0}", db.BuildParameterName("LLPByNPL"))
            End If
            If psd_ssanalysis.PerLLPByNPL.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLLPByNPL] = {0}", db.BuildParameterName("PerLLPByNPL"))
            End If
            If psd_ssanalysis.NPLByCapReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[NPLByCapReserve] = {0}", db.BuildParameterName("NPLByCapReserve"))
            End If
            If psd_ssanalysis.PerNPLByCapReserve.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerNPLByCapReserve] = {0}", db.BuildParameterName("PerNPLByCapReserve"))
            End If
            If psd_ssanalysis.LoanYield.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LoanYield] = {0}", db.BuildParameterName("LoanYield"))
            End If
            If psd_ssanalysis.PerLoanYield.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLoanYield] = {0}", db.BuildParameterName("PerLoanYield"))
            End If
            If psd_ssanalysis.LoanLossChargeOff.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LoanLossChargeOff] = {0}", db.BuildParameterName("LoanLossChargeOff"))
            End If
            If psd_ssanalysis.PerLoanLossChargeOff.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerLoanLossChargeOff] = {0}", db.BuildParameterName("PerLoanLossChargeOff"))
            End If
            If psd_ssanalysis.CARTier1Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARTier1Capital] = {0}", db.BuildParameterName("CARTier1Capital"))
            End If
            If psd_ssanalysis.PerCARTier1Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARTier1Capital] = {0}", db.BuildParameterName("PerCARTier1Capital"))
            End If
            If psd_ssanalysis.CARTier2Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARTier2Capital] = {0}", db.BuildParameterName("CARTier2Capital"))
            End If
            If psd_ssanalysis.PerCARTier2Capital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARTier2Capital] = {0}", db.BuildParameterName("PerCARTier2Capital"))
            End If
            If psd_ssanalysis.CARAdjCapital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARAdjCapital] = {0}", db.BuildParameterName("CARAdjCapital"))
            End If
            If psd_ssanalysis.PerCARAdjCapital.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARAdjCapital] = {0}", db.BuildParameterName("PerCARAdjCapital"))
            End If
            If psd_ssanalysis.CARRiskWeightAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARRiskWeightAsst] = {0}", db.BuildParameterName("CARRiskWeightAsst"))
            End If
            If psd_ssanalysis.PerCARRiskWeightAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARRiskWeightAsst] = {0}", db.BuildParameterName("PerCARRiskWeightAsst"))
            End If
            If psd_ssanalysis.CARAdjCptlByRisWAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARAdjCptlByRisWAsst] = {0}", db.BuildParameterName("CARAdjCptlByRisWAsst"))
            End If
            If psd_ssanalysis.PerCARAdjCptlByRisWAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARAdjCptlByRisWAsst] = {0}", db.BuildParameterName("PerCARAdjCptlByRisWAsst"))
            End If
            If psd_ssanalysis.CARAdjCptlRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARAdjCptlRatio] = {0}", db.BuildParameterName("CARAdjCptlRatio"))
            End If
            If psd_ssanalysis.PerCARAdjCptlRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARAdjCptlRatio] = {0}", db.BuildParameterName("PerCARAdjCptlRatio"))
            End If
            If psd_ssanalysis.CARTotFxdAsstByCptl.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARTotFxdAsstByCptl] = {0}", db.BuildParameterName("CARTotFxdAsstByCptl"))
            End If
            If psd_ssanalysis.PerCARTotFxdAsstByCptl.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARTotFxdAsstByCptl] = {0}", db.BuildParameterName("PerCARTotFxdAsstByCptl"))
            End If
            If psd_ssanalysis.CARTCptlFormRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARTCptlFormRatio] = {0}", db.BuildParameterName("CARTCptlFormRatio"))
            End If
            If psd_ssanalysis.PerCARTCptlFormRatio.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARTCptlFormRatio] = {0}", db.BuildParameterName("PerCARTCptlFormRatio"))
            End If
            If psd_ssanalysis.CARTDividPayout.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CARTDividPayout] = {0}", db.BuildParameterName("CARTDividPayout"))
            End If
            If psd_ssanalysis.PerCARTDividPayout.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerCARTDividPayout] = {0}", db.BuildParameterName("PerCARTDividPayout"))
            End If
            If psd_ssanalysis.EBFundBased.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[EBFundBased] = {0}", db.BuildParameterName("EBFundBased"))
            End If
            If psd_ssanalysis.PerEBFundBased.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerEBFundBased] = {0}", db.BuildParameterName("PerEBFundBased"))
            End If
            If psd_ssanalysis.EBForeignExchange.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[EBForeignExchange] = {0}", db.BuildParameterName("EBForeignExchange"))
            End If
            If psd_ssanalysis.PerEBForeignExchange.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerEBForeignExchange] = {0}", db.BuildParameterName("PerEBForeignExchange"))
            End If
            If psd_ssanalysis.EBCommisions.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[EBCommisions] = {0}", db.BuildParameterName("EBCommisions"))
            End If
            If psd_ssanalysis.PerEBCommisions.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerEBCommisions] = {0}", db.BuildParameterName("PerEBCommisions"))
            End If
            If psd_ssanalysis.EBFeesOther.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[EBFeesOther] = {0}", db.BuildParameterName("EBFeesOther"))
            End If
            If psd_ssanalysis.PerEBFeesOther.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerEBFeesOther] = {0}", db.BuildParameterName("PerEBFeesOther"))
            End If
            If psd_ssanalysis.SIAvgEmployees.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SIAvgEmployees] = {0}", db.BuildParameterName("SIAvgEmployees"))
            End If
            If psd_ssanalysis.PerSIAvgEmployees.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSIAvgEmployees] = {0}", db.BuildParameterName("PerSIAvgEmployees"))
            End If
            If psd_ssanalysis.SIAvgStaffCTC.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SIAvgStaffCTC] = {0}", db.BuildParameterName("SIAvgStaffCTC"))
            End If
            If psd_ssanalysis.PerSIAvgStaffCTC.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSIAvgStaffCTC] = {0}", db.BuildParameterName("PerSIAvgStaffCTC"))
            End If
            If psd_ssanalysis.SINetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SINetEarnings] = {0}", db.BuildParameterName("SINetEarnings"))
            End If
            If psd_ssanalysis.PerSINetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSINetEarnings] = {0}", db.BuildParameterName("PerSINetEarnings"))
            End If
            If psd_ssanalysis.SICTCByNetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SICTCByNetEarnings] = {0}", db.BuildParameterName("SICTCByNetEarnings"))
            End If
            If psd_ssanalysis.PerSICTCByNetEarnings.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSICTCByNetEarnings] = {0}", db.BuildParameterName("PerSICTCByNetEarnings"))
            End If
            If psd_ssanalysis.SICTCByOpExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[SICTCByOpExpenses] = {0}", db.BuildParameterName("SICTCByOpExpenses"))
            End If
            If psd_ssanalysis.PerSICTCByOpExpenses.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerSICTCByOpExpenses] = {0}", db.BuildParameterName("PerSICTCByOpExpenses"))
            End If
            If psd_ssanalysis.IRCAAdjCptWeiAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRCAAdjCptWeiAsst] = {0}", db.BuildParameterName("IRCAAdjCptWeiAsst"))
            End If
            If psd_ssanalysis.PerIRCAAdjCptWeiAsst.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRCAAdjCptWeiAsst] = {0}", db.BuildParameterName("PerIRCAAdjCptWeiAsst"))
            End If
            If psd_ssanalysis.IRCATier1Cpt.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRCATier1Cpt] = {0}", db.BuildParameterName("IRCATier1Cpt"))
            End If
            If psd_ssanalysis.PerIRCATier1Cpt.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRCATier1Cpt] = {0}", db.BuildParameterName("PerIRCATier1Cpt"))
            End If
            If psd_ssanalysis.IRANPLByLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRANPLByLoans] = {0}", db.BuildParameterName("IRANPLByLoans"))
            End If
            If psd_ssanalysis.PerIRANPLByLoans.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRANPLByLoans] = {0}", db.BuildParameterName("PerIRANPLByLoans"))
            End If
            If psd_ssanalysis.IRALLProvByLn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRALLProvByLn] = {0}", db.BuildParameterName("IRALLProvByLn"))
            End If
            If psd_ssanalysis.PerIRALLProvByLn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRALLProvByLn] = {0}", db.BuildParameterName("PerIRALLProvByLn"))
            End If
            If psd_ssanalysis.IRLLProvByNPLn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLLProvByNPLn] = {0}", db.BuildParameterName("IRLLProvByNPLn"))
            End If
            If psd_ssanalysis.PerIRLLProvByNPLn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLLProvByNPLn] = {0}", db.BuildParameterName("PerIRLLProvByNPLn"))
            End If
            If psd_ssanalysis.IRLLAByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLLAByTotDep] = {0}", db.BuildParameterName("IRLLAByTotDep"))
            End If
            If psd_ssanalysis.PerIRLLAByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLLAByTotDep] = {0}", db.BuildParameterName("PerIRLLAByTotDep"))
            End If
            If psd_ssanalysis.IRLTotLnBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLTotLnBy] = {0}", db.BuildParameterName("IRLTotLnBy"))
            End If
            If psd_ssanalysis.PerIRLTotLnBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLTotLnBy] = {0}", db.BuildParameterName("PerIRLTotLnBy"))
            End If
            If psd_ssanalysis.IRLDDByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLDDByTotDep] = {0}", db.BuildParameterName("IRLDDByTotDep"))
            End If
            If psd_ssanalysis.PerIRLDDByTotDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLDDByTotDep] = {0}", db.BuildParameterName("PerIRLDDByTotDep"))
            End If
            If psd_ssanalysis.IRLSaveDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLSaveDep] = {0}", db.BuildParameterName("IRLSaveDep"))
            End If
            If psd_ssanalysis.PerIRLSaveDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLSaveDep] = {0}", db.BuildParameterName("PerIRLSaveDep"))
            End If
            If psd_ssanalysis.IRLTimeDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLTimeDep] = {0}", db.BuildParameterName("IRLTimeDep"))
            End If
            If psd_ssanalysis.PerIRLTimeDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLTimeDep] = {0}", db.BuildParameterName("PerIRLTimeDep"))
            End If
            If psd_ssanalysis.IRLPubSecDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLPubSecDep] = {0}", db.BuildParameterName("IRLPubSecDep"))
            End If
            If psd_ssanalysis.PerIRLPubSecDep.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLPubSecDep] = {0}", db.BuildParameterName("PerIRLPubSecDep"))
            End If
            If psd_ssanalysis.IRLCBNLR.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLCBNLR] = {0}", db.BuildParameterName("IRLCBNLR"))
            End If
            If psd_ssanalysis.PerIRLCBNLR.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLCBNLR] = {0}", db.BuildParameterName("PerIRLCBNLR"))
            End If
            If psd_ssanalysis.IRLCBNCRes.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IRLCBNCRes] = {0}", db.BuildParameterName("IRLCBNCRes"))
            End If
            If psd_ssanalysis.PerIRLCBNCRes.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIRLCBNCRes] = {0}", db.BuildParameterName("PerIRLCBNCRes"))
            End If
            If psd_ssanalysis.IREPROE.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPROE] = {0}", db.BuildParameterName("IREPROE"))
            End If
            If psd_ssanalysis.PerIREPROE.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPROE] = {0}", db.BuildParameterName("PerIREPROE"))
            End If
            If psd_ssanalysis.IREPROA.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPROA] = {0}", db.BuildParameterName("IREPROA"))
            End If
            If psd_ssanalysis.PerIREPROA.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPROA] = {0}", db.BuildParameterName("PerIREPROA"))
            End If
            If psd_ssanalysis.IREPNIM.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPNIM] = {0}", db.BuildParameterName("IREPNIM"))
            End If
            If psd_ssanalysis.PerIREPNIM.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPNIM] = {0}", db.BuildParameterName("PerIREPNIM"))
            End If
            If psd_ssanalysis.IREPOpExp.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPOpExp] = {0}", db.BuildParameterName("IREPOpExp"))
            End If
            If psd_ssanalysis.PerIREPOpExp.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPOpExp] = {0}", db.BuildParameterName("PerIREPOpExp"))
            End If
            If psd_ssanalysis.IREPGrossEarn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPGrossEarn] = {0}", db.BuildParameterName("IREPGrossEarn"))
            End If
            If psd_ssanalysis.PerIREPGrossEarn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPGrossEarn] = {0}", db.BuildParameterName("PerIREPGrossEarn"))
            End If
            If psd_ssanalysis.IREPStaffCTC.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPStaffCTC] = {0}", db.BuildParameterName("IREPStaffCTC"))
            End If
            If psd_ssanalysis.PerIREPStaffCTC.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPStaffCTC] = {0}", db.BuildParameterName("PerIREPStaffCTC"))
            End If
            If psd_ssanalysis.IREPEarnPerShare.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[IREPEarnPerShare] = {0}", db.BuildParameterName("IREPEarnPerShare"))
            End If
            If psd_ssanalysis.PerIREPEarnPerShare.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerIREPEarnPerShare] = {0}", db.BuildParameterName("PerIREPEarnPerShare"))
            End If
            If psd_ssanalysis.BRCaptAdeq.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRCaptAdeq] = {0}", db.BuildParameterName("BRCaptAdeq"))
            End If
            If psd_ssanalysis.PerBRCaptAdeq.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRCaptAdeq] = {0}", db.BuildParameterName("PerBRCaptAdeq"))
            End If
            If psd_ssanalysis.BRAsstQuty.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRAsstQuty] = {0}", db.BuildParameterName("BRAsstQuty"))
            End If
            If psd_ssanalysis.PerBRAsstQuty.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRAsstQuty] = {0}", db.BuildParameterName("PerBRAsstQuty"))
            End If
            If psd_ssanalysis.BRLiquidity.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRLiquidity] = {0}", db.BuildParameterName("BRLiquidity"))
            End If
            If psd_ssanalysis.PerBRLiquidity.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRLiquidity] = {0}", db.BuildParameterName("PerBRLiquidity"))
            End If
            If psd_ssanalysis.BRProfitability.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRProfitability] = {0}", db.BuildParameterName("BRProfitability"))
            End If
            If psd_ssanalysis.PerBRProfitability.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRProfitability] = {0}", db.BuildParameterName("PerBRProfitability"))
            End If
            If psd_ssanalysis.BRContLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRContLiab] = {0}", db.BuildParameterName("BRContLiab"))
            End If
            If psd_ssanalysis.PerBRContLiab.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRContLiab] = {0}", db.BuildParameterName("PerBRContLiab"))
            End If
            If psd_ssanalysis.BRQuantScore.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRQuantScore] = {0}", db.BuildParameterName("BRQuantScore"))
            End If
            If psd_ssanalysis.PerBRQuantScore.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRQuantScore] = {0}", db.BuildParameterName("PerBRQuantScore"))
            End If
            If psd_ssanalysis.BRMngQuality.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRMngQuality] = {0}", db.BuildParameterName("BRMngQuality"))
            End If
            If psd_ssanalysis.PerBRMngQuality.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRMngQuality] = {0}", db.BuildParameterName("PerBRMngQuality"))
            End If
            If psd_ssanalysis.BRPubConf.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRPubConf] = {0}", db.BuildParameterName("BRPubConf"))
            End If
            If psd_ssanalysis.PerBRPubConf.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRPubConf] = {0}", db.BuildParameterName("PerBRPubConf"))
            End If
            If psd_ssanalysis.BRMrktDom.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRMrktDom] = {0}", db.BuildParameterName("BRMrktDom"))
            End If
            If psd_ssanalysis.PerBRMrktDom.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRMrktDom] = {0}", db.BuildParameterName("PerBRMrktDom"))
            End If
            If psd_ssanalysis.BRQltyOfFin.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRQltyOfFin] = {0}", db.BuildParameterName("BRQltyOfFin"))
            End If
            If psd_ssanalysis.PerBRQltyOfFin.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRQltyOfFin] = {0}", db.BuildParameterName("PerBRQltyOfFin"))
            End If
            If psd_ssanalysis.BRExRating.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRExRating] = {0}", db.BuildParameterName("BRExRating"))
            End If
            If psd_ssanalysis.PerBRExRating.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRExRating] = {0}", db.BuildParameterName("PerBRExRating"))
            End If
            If psd_ssanalysis.BRStPrBeh.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRStPrBeh] = {0}", db.BuildParameterName("BRStPrBeh"))
            End If
            If psd_ssanalysis.PerBRStPrBeh.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRStPrBeh] = {0}", db.BuildParameterName("PerBRStPrBeh"))
            End If
            If psd_ssanalysis.BRQltyScore.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRQltyScore] = {0}", db.BuildParameterName("BRQltyScore"))
            End If
            If psd_ssanalysis.PerBRQltyScore.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRQltyScore] = {0}", db.BuildParameterName("PerBRQltyScore"))
            End If
            If psd_ssanalysis.BRRating.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[BRRating] = {0}", db.BuildParameterName("BRRating"))
            End If
            If psd_ssanalysis.PerBRRating.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[PerBRRating] = {0}", db.BuildParameterName("PerBRRating"))
            End If
            If psd_ssanalysis.CreatedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CreatedBy] = {0}", db.BuildParameterName("CreatedBy"))
            End If
            If psd_ssanalysis.CreatedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[CreatedOn] = {0}", db.BuildParameterName("CreatedOn"))
            End If
            If psd_ssanalysis.LastModifiedBy.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LastModifiedBy] = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
            If psd_ssanalysis.LastModifiedOn.HasValue Then
                If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                    sqlQuery.Append(", ")
                End If
                sqlQuery.AppendFormat("[LastModifiedOn] = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If sqlQuery.Length = 0 Then
                Return 0
            End If

            If String.IsNullOrEmpty(criteria) Then
                sqlQuery.AppendFormat("  where  SSAnalysisId = {0}", db.BuildParameterName("SSAnalysisId"))
            Else
                sqlQuery.AppendFormat(" where {0}", criteria)
            End If

            sqlQuery.Insert(0, "update psd_SSAnalysis set ")

            dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

            If psd_ssanalysis.BankId.HasValue Then
                If psd_ssanalysis.BankId = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankId"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BankId"), DbType.Int32, psd_ssanalysis.BankId)
                End If
            End If
            If psd_ssanalysis.AnalysisDate.HasValue Then
                If psd_ssanalysis.AnalysisDate = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AnalysisDate"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AnalysisDate"), DbType.DateTime, psd_ssanalysis.AnalysisDate)
                End If
            End If
            If psd_ssanalysis.CashEquivalent.HasValue Then
                If psd_ssanalysis.CashEquivalent = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashEquivalent"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CashEquivalent"), DbType.Decimal, psd_ssanalysis.CashEquivalent)
                End If
            End If
            If psd_ssanalysis.PerCashEquivalent.HasValue Then
                If psd_ssanalysis.PerCashEquivalent = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCashEquivalent"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCashEquivalent"), DbType.Decimal, psd_ssanalysis.PerCashEquivalent)
                End If
            End If
            If psd_ssanalysis.Bills.HasValue Then
                If psd_ssanalysis.Bills = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Bills"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Bills"), DbType.Decimal, psd_ssanalysis.Bills)
                End If
            End If
            If psd_ssanalysis.PerBills.HasValue Then
                If psd_ssanalysis.PerBills = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBills"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBills"), DbType.Decimal, psd_ssanalysis.PerBills)
                End If
            End If
            If psd_ssanalysis.QuotedInvestments.HasValue Then
                If psd_ssanalysis.QuotedInvestments = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("QuotedInvestments"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("QuotedInvestments"), DbType.Decimal, psd_ssanalysis.QuotedInvestments)
                End If
            End If
            If psd_ssanalysis.PerQuotedInvestments.HasValue Then
                If psd_ssanalysis.PerQuotedInvestments = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerQuotedInvestments"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerQuotedInvestments"), DbType.Decimal, psd_ssanalysis.PerQuotedInvestments)
                End If
            End If
            If psd_ssanalysis.LiquidAssets.HasValue Then
                If psd_ssanalysis.LiquidAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LiquidAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LiquidAssets"), DbType.Decimal, psd_ssanalysis.LiquidAssets)
                End If
            End If
            If psd_ssanalysis.PerLiquidAssets.HasValue Then
                If psd_ssanalysis.PerLiquidAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLiquidAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLiquidAssets"), DbType.Decimal, psd_ssanalysis.PerLiquidAssets)
                End If
            End If
            If psd_ssanalysis.BalNigerianBank.HasValue Then
                If psd_ssanalysis.BalNigerianBank = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalNigerianBank"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalNigerianBank"), DbType.Decimal, psd_ssanalysis.BalNigerianBank)
                End If
            End If
            If psd_ssanalysis.PerBalNigerianBank.HasValue Then
                If psd_ssanalysis.PerBalNigerianBank = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBalNigerianBank"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBalNigerianBank"), DbType.Decimal, psd_ssanalysis.PerBalNigerianBank)
                End If
            End If
            If psd_ssanalysis.BalOutNigerianBank.HasValue Then
                If psd_ssanalysis.BalOutNigerianBank = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalOutNigerianBank"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalOutNigerianBank"), DbType.Decimal, psd_ssanalysis.BalOutNigerianBank)
                End If
            End If
            If psd_ssanalysis.PerBalOutNigerianBank.HasValue Then
                If psd_ssanalysis.PerBalOutNigerianBank = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBalOutNigerianBank"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBalOutNigerianBank"), DbType.Decimal, psd_ssanalysis.PerBalOutNigerianBank)
                End If
            End If
            If psd_ssanalysis.BalOtherFls.HasValue Then
                If psd_ssanalysis.BalOtherFls = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalOtherFls"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BalOtherFls"), DbType.Decimal, psd_ssanalysis.BalOtherFls)
                End If
            End If
            If psd_ssanalysis.PerBalOtherFls.HasValue Then
                If psd_ssanalysis.PerBalOtherFls = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBalOtherFls"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBalOtherFls"), DbType.Decimal, psd_ssanalysis.PerBalOtherFls)
                End If
            End If
            If psd_ssanalysis.ProvNonPref.HasValue Then
                If psd_ssanalysis.ProvNonPref = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProvNonPref"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProvNonPref"), DbType.Decimal, psd_ssanalysis.ProvNonPref)
                End If
            End If
            If psd_ssanalysis.PerProvNonPref.HasValue Then
                If psd_ssanalysis.PerProvNonPref = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProvNonPref"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProvNonPref"), DbType.Decimal, psd_ssanalysis.PerProvNonPref)
                End If
            End If
            If psd_ssanalysis.Totalbalance.HasValue Then
                If psd_ssanalysis.Totalbalance = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Totalbalance"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Totalbalance"), DbType.Decimal, psd_ssanalysis.Totalbalance)
                End If
            End If
            If psd_ssanalysis.PerTotalbalance.HasValue Then
                If psd_ssanalysis.PerTotalbalance = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalbalance"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalbalance"), DbType.Decimal, psd_ssanalysis.PerTotalbalance)
                End If
            End If
            If psd_ssanalysis.DirectLoanAdvGross.HasValue Then
                If psd_ssanalysis.DirectLoanAdvGross = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DirectLoanAdvGross"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DirectLoanAdvGross"), DbType.Decimal, psd_ssanalysis.DirectLoanAdvGross)
                End If
            End If
            If psd_ssanalysis.PerDirectLoanAdvGross.HasValue Then
                If psd_ssanalysis.PerDirectLoanAdvGross = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDirectLoanAdvGross"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDirectLoanAdvGross"), DbType.Decimal, psd_ssanalysis.PerDirectLoanAdvGross)
                End If
            End If
            If psd_ssanalysis.CummLnLossProv.HasValue Then
                If psd_ssanalysis.CummLnLossProv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CummLnLossProv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CummLnLossProv"), DbType.Decimal, psd_ssanalysis.CummLnLossProv)
                End If
            End If
            If psd_ssanalysis.PerCummLnLossProv.HasValue Then
                If psd_ssanalysis.PerCummLnLossProv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCummLnLossProv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCummLnLossProv"), DbType.Decimal, psd_ssanalysis.PerCummLnLossProv)
                End If
            End If
            If psd_ssanalysis.DirectLnAdvNet.HasValue Then
                If psd_ssanalysis.DirectLnAdvNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DirectLnAdvNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DirectLnAdvNet"), DbType.Decimal, psd_ssanalysis.DirectLnAdvNet)
                End If
            End If
            If psd_ssanalysis.PerDirectLnAdvNet.HasValue Then
                If psd_ssanalysis.PerDirectLnAdvNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDirectLnAdvNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDirectLnAdvNet"), DbType.Decimal, psd_ssanalysis.PerDirectLnAdvNet)
                End If
            End If
            If psd_ssanalysis.AdvUndFinLeaseNet.HasValue Then
                If psd_ssanalysis.AdvUndFinLeaseNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AdvUndFinLeaseNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AdvUndFinLeaseNet"), DbType.Decimal, psd_ssanalysis.AdvUndFinLeaseNet)
                End If
            End If
            If psd_ssanalysis.PerAdvUndFinLeaseNet.HasValue Then
                If psd_ssanalysis.PerAdvUndFinLeaseNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAdvUndFinLeaseNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAdvUndFinLeaseNet"), DbType.Decimal, psd_ssanalysis.PerAdvUndFinLeaseNet)
                End If
            End If
            If psd_ssanalysis.TotalLoanNet.HasValue Then
                If psd_ssanalysis.TotalLoanNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalLoanNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalLoanNet"), DbType.Decimal, psd_ssanalysis.TotalLoanNet)
                End If
            End If
            If psd_ssanalysis.PerTotalLoanNet.HasValue Then
                If psd_ssanalysis.PerTotalLoanNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalLoanNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalLoanNet"), DbType.Decimal, psd_ssanalysis.PerTotalLoanNet)
                End If
            End If
            If psd_ssanalysis.IntRecvAccInc.HasValue Then
                If psd_ssanalysis.IntRecvAccInc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntRecvAccInc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntRecvAccInc"), DbType.Decimal, psd_ssanalysis.IntRecvAccInc)
                End If
            End If
            If psd_ssanalysis.PerIntRecvAccInc.HasValue Then
                If psd_ssanalysis.PerIntRecvAccInc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIntRecvAccInc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIntRecvAccInc"), DbType.Decimal, psd_ssanalysis.PerIntRecvAccInc)
                End If
            End If
            If psd_ssanalysis.OthFacilities.HasValue Then
                If psd_ssanalysis.OthFacilities = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthFacilities"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthFacilities"), DbType.Decimal, psd_ssanalysis.OthFacilities)
                End If
            End If
            If psd_ssanalysis.PerOthFacilities.HasValue Then
                If psd_ssanalysis.PerOthFacilities = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthFacilities"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthFacilities"), DbType.Decimal, psd_ssanalysis.PerOthFacilities)
                End If
            End If
            If psd_ssanalysis.PrePayments.HasValue Then
                If psd_ssanalysis.PrePayments = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrePayments"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PrePayments"), DbType.Decimal, psd_ssanalysis.PrePayments)
                End If
            End If
            If psd_ssanalysis.PerPrePayments.HasValue Then
                If psd_ssanalysis.PerPrePayments = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPrePayments"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPrePayments"), DbType.Decimal, psd_ssanalysis.PerPrePayments)
                End If
            End If
            If psd_ssanalysis.IntPaidAdv.HasValue Then
                If psd_ssanalysis.IntPaidAdv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntPaidAdv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IntPaidAdv"), DbType.Decimal, psd_ssanalysis.IntPaidAdv)
                End If
            End If
            If psd_ssanalysis.PerIntPaidAdv.HasValue Then
                If psd_ssanalysis.PerIntPaidAdv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIntPaidAdv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIntPaidAdv"), DbType.Decimal, psd_ssanalysis.PerIntPaidAdv)
                End If
            End If
            If psd_ssanalysis.OthAccRecv.HasValue Then
                If psd_ssanalysis.OthAccRecv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthAccRecv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthAccRecv"), DbType.Decimal, psd_ssanalysis.OthAccRecv)
                End If
            End If
            If psd_ssanalysis.PerOthAccRecv.HasValue Then
                If psd_ssanalysis.PerOthAccRecv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthAccRecv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthAccRecv"), DbType.Decimal, psd_ssanalysis.PerOthAccRecv)
                End If
            End If
            If psd_ssanalysis.ProvDoubtAcc.HasValue Then
                If psd_ssanalysis.ProvDoubtAcc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProvDoubtAcc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProvDoubtAcc"), DbType.Decimal, psd_ssanalysis.ProvDoubtAcc)
                End If
            End If
            If psd_ssanalysis.PerProvDoubtAcc.HasValue Then
                If psd_ssanalysis.PerProvDoubtAcc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProvDoubtAcc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProvDoubtAcc"), DbType.Decimal, psd_ssanalysis.PerProvDoubtAcc)
                End If
            End If
            If psd_ssanalysis.TotalOthAssets.HasValue Then
                If psd_ssanalysis.TotalOthAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalOthAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalOthAssets"), DbType.Decimal, psd_ssanalysis.TotalOthAssets)
                End If
            End If
            If psd_ssanalysis.PerTotalOthAssets.HasValue Then
                If psd_ssanalysis.PerTotalOthAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalOthAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalOthAssets"), DbType.Decimal, psd_ssanalysis.PerTotalOthAssets)
                End If
            End If
            If psd_ssanalysis.RestrictFunds.HasValue Then
                If psd_ssanalysis.RestrictFunds = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RestrictFunds"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RestrictFunds"), DbType.Decimal, psd_ssanalysis.RestrictFunds)
                End If
            End If
            If psd_ssanalysis.PerRestrictFunds.HasValue Then
                If psd_ssanalysis.PerRestrictFunds = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerRestrictFunds"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerRestrictFunds"), DbType.Decimal, psd_ssanalysis.PerRestrictFunds)
                End If
            End If
            If psd_ssanalysis.UndConsSubAssoc.HasValue Then
                If psd_ssanalysis.UndConsSubAssoc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("UndConsSubAssoc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("UndConsSubAssoc"), DbType.Decimal, psd_ssanalysis.UndConsSubAssoc)
                End If
            End If
            If psd_ssanalysis.PerUndConsSubAssoc.HasValue Then
                If psd_ssanalysis.PerUndConsSubAssoc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerUndConsSubAssoc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerUndConsSubAssoc"), DbType.Decimal, psd_ssanalysis.PerUndConsSubAssoc)
                End If
            End If
            If psd_ssanalysis.OthLngTrmInvst.HasValue Then
                If psd_ssanalysis.OthLngTrmInvst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthLngTrmInvst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthLngTrmInvst"), DbType.Decimal, psd_ssanalysis.OthLngTrmInvst)
                End If
            End If
            If psd_ssanalysis.PerOthLngTrmInvst.HasValue Then
                If psd_ssanalysis.PerOthLngTrmInvst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthLngTrmInvst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthLngTrmInvst"), DbType.Decimal, psd_ssanalysis.PerOthLngTrmInvst)
                End If
            End If
            If psd_ssanalysis.TotOthLngTrmAssets.HasValue Then
                If psd_ssanalysis.TotOthLngTrmAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotOthLngTrmAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotOthLngTrmAssets"), DbType.Decimal, psd_ssanalysis.TotOthLngTrmAssets)
                End If
            End If
            If psd_ssanalysis.PerTotOthLngTrmAssets.HasValue Then
                If psd_ssanalysis.PerTotOthLngTrmAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotOthLngTrmAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotOthLngTrmAssets"), DbType.Decimal, psd_ssanalysis.PerTotOthLngTrmAssets)
                End If
            End If
            If psd_ssanalysis.FxdAsstOpLease.HasValue Then
                If psd_ssanalysis.FxdAsstOpLease = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("FxdAsstOpLease"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("FxdAsstOpLease"), DbType.Decimal, psd_ssanalysis.FxdAsstOpLease)
                End If
            End If
            If psd_ssanalysis.PerFxdAsstOpLease.HasValue Then
                If psd_ssanalysis.PerFxdAsstOpLease = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerFxdAsstOpLease"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerFxdAsstOpLease"), DbType.Decimal, psd_ssanalysis.PerFxdAsstOpLease)
                End If
            End If
            If psd_ssanalysis.PPEForOwn.HasValue Then
                If psd_ssanalysis.PPEForOwn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PPEForOwn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PPEForOwn"), DbType.Decimal, psd_ssanalysis.PPEForOwn)
                End If
            End If
            If psd_ssanalysis.PerPPEForOwn.HasValue Then
                If psd_ssanalysis.PerPPEForOwn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPPEForOwn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPPEForOwn"), DbType.Decimal, psd_ssanalysis.PerPPEForOwn)
                End If
            End If
            If psd_ssanalysis.GwillOthIntAsst.HasValue Then
                If psd_ssanalysis.GwillOthIntAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GwillOthIntAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GwillOthIntAsst"), DbType.Decimal, psd_ssanalysis.GwillOthIntAsst)
                End If
            End If
            If psd_ssanalysis.PerGwillOthIntAsst.HasValue Then
                If psd_ssanalysis.PerGwillOthIntAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerGwillOthIntAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerGwillOthIntAsst"), DbType.Decimal, psd_ssanalysis.PerGwillOthIntAsst)
                End If
            End If
            If psd_ssanalysis.TotFxdAsstIntan.HasValue Then
                If psd_ssanalysis.TotFxdAsstIntan = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotFxdAsstIntan"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotFxdAsstIntan"), DbType.Decimal, psd_ssanalysis.TotFxdAsstIntan)
                End If
            End If
            If psd_ssanalysis.PerTotFxdAsstIntan.HasValue Then
                If psd_ssanalysis.PerTotFxdAsstIntan = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotFxdAsstIntan"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotFxdAsstIntan"), DbType.Decimal, psd_ssanalysis.PerTotFxdAsstIntan)
                End If
            End If
            If psd_ssanalysis.TotalAssets.HasValue Then
                If psd_ssanalysis.TotalAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalAssets"), DbType.Decimal, psd_ssanalysis.TotalAssets)
                End If
            End If
            If psd_ssanalysis.PerTotalAssets.HasValue Then
                If psd_ssanalysis.PerTotalAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalAssets"), DbType.Decimal, psd_ssanalysis.PerTotalAssets)
                End If
            End If
            If psd_ssanalysis.AccDirCrSubAsst.HasValue Then
                If psd_ssanalysis.AccDirCrSubAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccDirCrSubAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccDirCrSubAsst"), DbType.Decimal, psd_ssanalysis.AccDirCrSubAsst)
                End If
            End If
            If psd_ssanalysis.PerAccDirCrSubAsst.HasValue Then
                If psd_ssanalysis.PerAccDirCrSubAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAccDirCrSubAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAccDirCrSubAsst"), DbType.Decimal, psd_ssanalysis.PerAccDirCrSubAsst)
                End If
            End If
            If psd_ssanalysis.GrntIndemnitiesAsst.HasValue Then
                If psd_ssanalysis.GrntIndemnitiesAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GrntIndemnitiesAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GrntIndemnitiesAsst"), DbType.Decimal, psd_ssanalysis.GrntIndemnitiesAsst)
                End If
            End If
            If psd_ssanalysis.PerGrntIndemnitiesAsst.HasValue Then
                If psd_ssanalysis.PerGrntIndemnitiesAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerGrntIndemnitiesAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerGrntIndemnitiesAsst"), DbType.Decimal, psd_ssanalysis.PerGrntIndemnitiesAsst)
                End If
            End If
            If psd_ssanalysis.OthContingentAsst.HasValue Then
                If psd_ssanalysis.OthContingentAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthContingentAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthContingentAsst"), DbType.Decimal, psd_ssanalysis.OthContingentAsst)
                End If
            End If
            If psd_ssanalysis.PerOthContingentAsst.HasValue Then
                If psd_ssanalysis.PerOthContingentAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthContingentAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthContingentAsst"), DbType.Decimal, psd_ssanalysis.PerOthContingentAsst)
                End If
            End If
            If psd_ssanalysis.TotContingentAsst.HasValue Then
                If psd_ssanalysis.TotContingentAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotContingentAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotContingentAsst"), DbType.Decimal, psd_ssanalysis.TotContingentAsst)
                End If
            End If
            If psd_ssanalysis.PerTotContingentAsst.HasValue Then
                If psd_ssanalysis.PerTotContingentAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotContingentAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotContingentAsst"), DbType.Decimal, psd_ssanalysis.PerTotContingentAsst)
                End If
            End If
            If psd_ssanalysis.TotAsstContingent.HasValue Then
                If psd_ssanalysis.TotAsstContingent = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotAsstContingent"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotAsstContingent"), DbType.Decimal, psd_ssanalysis.TotAsstContingent)
                End If
            End If
            If psd_ssanalysis.PerTotAsstContingent.HasValue Then
                If psd_ssanalysis.PerTotAsstContingent = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotAsstContingent"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotAsstContingent"), DbType.Decimal, psd_ssanalysis.PerTotAsstContingent)
                End If
            End If
            If psd_ssanalysis.ShareCapital.HasValue Then
                If psd_ssanalysis.ShareCapital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ShareCapital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ShareCapital"), DbType.Decimal, psd_ssanalysis.ShareCapital)
                End If
            End If
            If psd_ssanalysis.PerShareCapital.HasValue Then
                If psd_ssanalysis.PerShareCapital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerShareCapital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerShareCapital"), DbType.Decimal, psd_ssanalysis.PerShareCapital)
                End If
            End If
            If psd_ssanalysis.SharePremimum.HasValue Then
                If psd_ssanalysis.SharePremimum = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SharePremimum"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SharePremimum"), DbType.Decimal, psd_ssanalysis.SharePremimum)
                End If
            End If
            If psd_ssanalysis.PerSharePremimum.HasValue Then
                If psd_ssanalysis.PerSharePremimum = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSharePremimum"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSharePremimum"), DbType.Decimal, psd_ssanalysis.PerSharePremimum)
                End If
            End If
            If psd_ssanalysis.StatReserve.HasValue Then
                If psd_ssanalysis.StatReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("StatReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("StatReserve"), DbType.Decimal, psd_ssanalysis.StatReserve)
                End If
            End If
            If psd_ssanalysis.PerStatReserve.HasValue Then
                If psd_ssanalysis.PerStatReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerStatReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerStatReserve"), DbType.Decimal, psd_ssanalysis.PerStatReserve)
                End If
            End If
            If psd_ssanalysis.ExDiffReserve.HasValue Then
                If psd_ssanalysis.ExDiffReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExDiffReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ExDiffReserve"), DbType.Decimal, psd_ssanalysis.ExDiffReserve)
                End If
            End If
            If psd_ssanalysis.PerExDiffReserve.HasValue Then
                If psd_ssanalysis.PerExDiffReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerExDiffReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerExDiffReserve"), DbType.Decimal, psd_ssanalysis.PerExDiffReserve)
                End If
            End If
            If psd_ssanalysis.DepForShares.HasValue Then
                If psd_ssanalysis.DepForShares = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepForShares"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DepForShares"), DbType.Decimal, psd_ssanalysis.DepForShares)
                End If
            End If
            If psd_ssanalysis.PerDepForShares.HasValue Then
                If psd_ssanalysis.PerDepForShares = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDepForShares"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDepForShares"), DbType.Decimal, psd_ssanalysis.PerDepForShares)
                End If
            End If
            If psd_ssanalysis.ReserveForBonus.HasValue Then
                If psd_ssanalysis.ReserveForBonus = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReserveForBonus"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReserveForBonus"), DbType.Decimal, psd_ssanalysis.ReserveForBonus)
                End If
            End If
            If psd_ssanalysis.PerReserveForBonus.HasValue Then
                If psd_ssanalysis.PerReserveForBonus = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerReserveForBonus"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerReserveForBonus"), DbType.Decimal, psd_ssanalysis.PerReserveForBonus)
                End If
            End If
            If psd_ssanalysis.ReserveForGeneral.HasValue Then
                If psd_ssanalysis.ReserveForGeneral = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReserveForGeneral"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ReserveForGeneral"), DbType.Decimal, psd_ssanalysis.ReserveForGeneral)
                End If
            End If
            If psd_ssanalysis.PerReserveForGeneral.HasValue Then
                If psd_ssanalysis.PerReserveForGeneral = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerReserveForGeneral"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerReserveForGeneral"), DbType.Decimal, psd_ssanalysis.PerReserveForGeneral)
                End If
            End If
            If psd_ssanalysis.Tier1Capital.HasValue Then
                If psd_ssanalysis.Tier1Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Tier1Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Tier1Capital"), DbType.Decimal, psd_ssanalysis.Tier1Capital)
                End If
            End If
            If psd_ssanalysis.PerTier1Capital.HasValue Then
                If psd_ssanalysis.PerTier1Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTier1Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTier1Capital"), DbType.Decimal, psd_ssanalysis.PerTier1Capital)
                End If
            End If
            If psd_ssanalysis.RevalueSurplus.HasValue Then
                If psd_ssanalysis.RevalueSurplus = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RevalueSurplus"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RevalueSurplus"), DbType.Decimal, psd_ssanalysis.RevalueSurplus)
                End If
            End If
            If psd_ssanalysis.PerRevalueSurplus.HasValue Then
                If psd_ssanalysis.PerRevalueSurplus = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerRevalueSurplus"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerRevalueSurplus"), DbType.Decimal, psd_ssanalysis.PerRevalueSurplus)
                End If
            End If
            If psd_ssanalysis.RedeemShare.HasValue Then
                If psd_ssanalysis.RedeemShare = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("RedeemShare"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("RedeemShare"), DbType.Decimal, psd_ssanalysis.RedeemShare)
                End If
            End If
            If psd_ssanalysis.PerRedeemShare.HasValue Then
                If psd_ssanalysis.PerRedeemShare = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerRedeemShare"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerRedeemShare"), DbType.Decimal, psd_ssanalysis.PerRedeemShare)
                End If
            End If
            If psd_ssanalysis.OthLngTrmLiab.HasValue Then
                If psd_ssanalysis.OthLngTrmLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthLngTrmLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthLngTrmLiab"), DbType.Decimal, psd_ssanalysis.OthLngTrmLiab)
                End If
            End If
            If psd_ssanalysis.PerOthLngTrmLiab.HasValue Then
                If psd_ssanalysis.PerOthLngTrmLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthLngTrmLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthLngTrmLiab"), DbType.Decimal, psd_ssanalysis.PerOthLngTrmLiab)
                End If
            End If
            If psd_ssanalysis.Tier2Capital.HasValue Then
                If psd_ssanalysis.Tier2Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Tier2Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Tier2Capital"), DbType.Decimal, psd_ssanalysis.Tier2Capital)
                End If
            End If
            If psd_ssanalysis.PerTier2Capital.HasValue Then
                If psd_ssanalysis.PerTier2Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTier2Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTier2Capital"), DbType.Decimal, psd_ssanalysis.PerTier2Capital)
                End If
            End If
            If psd_ssanalysis.DmndCurrAcc.HasValue Then
                If psd_ssanalysis.DmndCurrAcc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DmndCurrAcc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DmndCurrAcc"), DbType.Decimal, psd_ssanalysis.DmndCurrAcc)
                End If
            End If
            If psd_ssanalysis.PerDmndCurrAcc.HasValue Then
                If psd_ssanalysis.PerDmndCurrAcc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDmndCurrAcc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDmndCurrAcc"), DbType.Decimal, psd_ssanalysis.PerDmndCurrAcc)
                End If
            End If
            If psd_ssanalysis.SavingAccount.HasValue Then
                If psd_ssanalysis.SavingAccount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SavingAccount"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SavingAccount"), DbType.Decimal, psd_ssanalysis.SavingAccount)
                End If
            End If
            If psd_ssanalysis.PerSavingAccount.HasValue Then
                If psd_ssanalysis.PerSavingAccount = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSavingAccount"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSavingAccount"), DbType.Decimal, psd_ssanalysis.PerSavingAccount)
                End If
            End If
            If psd_ssanalysis.Time_.HasValue Then
                If psd_ssanalysis.Time_ = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Time_"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Time_"), DbType.Decimal, psd_ssanalysis.Time_)
                End If
            End If
            If psd_ssanalysis.PerTime.HasValue Then
                If psd_ssanalysis.PerTime = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTime"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTime"), DbType.Decimal, psd_ssanalysis.PerTime)
                End If
            End If
            If psd_ssanalysis.InterBankTakings.HasValue Then
                If psd_ssanalysis.InterBankTakings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterBankTakings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("InterBankTakings"), DbType.Decimal, psd_ssanalysis.InterBankTakings)
                End If
            End If
            If psd_ssanalysis.PerInterBankTakings.HasValue Then
                If psd_ssanalysis.PerInterBankTakings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerInterBankTakings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerInterBankTakings"), DbType.Decimal, psd_ssanalysis.PerInterBankTakings)
                End If
            End If
            If psd_ssanalysis.CustFxBalance.HasValue Then
                If psd_ssanalysis.CustFxBalance = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CustFxBalance"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CustFxBalance"), DbType.Decimal, psd_ssanalysis.CustFxBalance)
                End If
            End If
            If psd_ssanalysis.PerCustFxBalance.HasValue Then
                If psd_ssanalysis.PerCustFxBalance = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCustFxBalance"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCustFxBalance"), DbType.Decimal, psd_ssanalysis.PerCustFxBalance)
                End If
            End If
            If psd_ssanalysis.TotDepLiab.HasValue Then
                If psd_ssanalysis.TotDepLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotDepLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotDepLiab"), DbType.Decimal, psd_ssanalysis.TotDepLiab)
                End If
            End If
            If psd_ssanalysis.PerTotDepLiab.HasValue Then
                If psd_ssanalysis.PerTotDepLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotDepLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotDepLiab"), DbType.Decimal, psd_ssanalysis.PerTotDepLiab)
                End If
            End If
            If psd_ssanalysis.AccrRebates.HasValue Then
                If psd_ssanalysis.AccrRebates = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccrRebates"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccrRebates"), DbType.Decimal, psd_ssanalysis.AccrRebates)
                End If
            End If
            If psd_ssanalysis.PerAccrRebates.HasValue Then
                If psd_ssanalysis.PerAccrRebates = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAccrRebates"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAccrRebates"), DbType.Decimal, psd_ssanalysis.PerAccrRebates)
                End If
            End If
            If psd_ssanalysis.UnEarnIntDisc.HasValue Then
                If psd_ssanalysis.UnEarnIntDisc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("UnEarnIntDisc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("UnEarnIntDisc"), DbType.Decimal, psd_ssanalysis.UnEarnIntDisc)
                End If
            End If
            If psd_ssanalysis.PerUnEarnIntDisc.HasValue Then
                If psd_ssanalysis.PerUnEarnIntDisc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerUnEarnIntDisc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerUnEarnIntDisc"), DbType.Decimal, psd_ssanalysis.PerUnEarnIntDisc)
                End If
            End If
            If psd_ssanalysis.ProvForContigen.HasValue Then
                If psd_ssanalysis.ProvForContigen = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProvForContigen"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProvForContigen"), DbType.Decimal, psd_ssanalysis.ProvForContigen)
                End If
            End If
            If psd_ssanalysis.PerProvForContigen.HasValue Then
                If psd_ssanalysis.PerProvForContigen = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProvForContigen"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProvForContigen"), DbType.Decimal, psd_ssanalysis.PerProvForContigen)
                End If
            End If
            If psd_ssanalysis.TaxPayable.HasValue Then
                If psd_ssanalysis.TaxPayable = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TaxPayable"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TaxPayable"), DbType.Decimal, psd_ssanalysis.TaxPayable)
                End If
            End If
            If psd_ssanalysis.PerTaxPayable.HasValue Then
                If psd_ssanalysis.PerTaxPayable = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTaxPayable"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTaxPayable"), DbType.Decimal, psd_ssanalysis.PerTaxPayable)
                End If
            End If
            If psd_ssanalysis.DividendPayable.HasValue Then
                If psd_ssanalysis.DividendPayable = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("DividendPayable"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("DividendPayable"), DbType.Decimal, psd_ssanalysis.DividendPayable)
                End If
            End If
            If psd_ssanalysis.PerDividendPayable.HasValue Then
                If psd_ssanalysis.PerDividendPayable = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDividendPayable"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerDividendPayable"), DbType.Decimal, psd_ssanalysis.PerDividendPayable)
                End If
            End If
            If psd_ssanalysis.OthAccPayable.HasValue Then
                If psd_ssanalysis.OthAccPayable = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthAccPayable"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthAccPayable"), DbType.Decimal, psd_ssanalysis.OthAccPayable)
                End If
            End If
            If psd_ssanalysis.PerOthAccPayable.HasValue Then
                If psd_ssanalysis.PerOthAccPayable = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthAccPayable"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthAccPayable"), DbType.Decimal, psd_ssanalysis.PerOthAccPayable)
                End If
            End If
            If psd_ssanalysis.TotOthLiab.HasValue Then
                If psd_ssanalysis.TotOthLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotOthLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotOthLiab"), DbType.Decimal, psd_ssanalysis.TotOthLiab)
                End If
            End If
            If psd_ssanalysis.PerTotOthLiab.HasValue Then
                If psd_ssanalysis.PerTotOthLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotOthLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotOthLiab"), DbType.Decimal, psd_ssanalysis.PerTotOthLiab)
                End If
            End If
            If psd_ssanalysis.TotCapLiab.HasValue Then
                If psd_ssanalysis.TotCapLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotCapLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotCapLiab"), DbType.Decimal, psd_ssanalysis.TotCapLiab)
                End If
            End If
            If psd_ssanalysis.PerTotCapLiab.HasValue Then
                If psd_ssanalysis.PerTotCapLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotCapLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotCapLiab"), DbType.Decimal, psd_ssanalysis.PerTotCapLiab)
                End If
            End If
            If psd_ssanalysis.AccDirCrSubCont.HasValue Then
                If psd_ssanalysis.AccDirCrSubCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccDirCrSubCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("AccDirCrSubCont"), DbType.Decimal, psd_ssanalysis.AccDirCrSubCont)
                End If
            End If
            If psd_ssanalysis.PerAccDirCrSubCont.HasValue Then
                If psd_ssanalysis.PerAccDirCrSubCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAccDirCrSubCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerAccDirCrSubCont"), DbType.Decimal, psd_ssanalysis.PerAccDirCrSubCont)
                End If
            End If
            If psd_ssanalysis.GrntIndemnitiesCont.HasValue Then
                If psd_ssanalysis.GrntIndemnitiesCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("GrntIndemnitiesCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("GrntIndemnitiesCont"), DbType.Decimal, psd_ssanalysis.GrntIndemnitiesCont)
                End If
            End If
            If psd_ssanalysis.PerGrntIndemnitiesCont.HasValue Then
                If psd_ssanalysis.PerGrntIndemnitiesCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerGrntIndemnitiesCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerGrntIndemnitiesCont"), DbType.Decimal, psd_ssanalysis.PerGrntIndemnitiesCont)
                End If
            End If
            If psd_ssanalysis.OthContingents.HasValue Then
                If psd_ssanalysis.OthContingents = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthContingents"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OthContingents"), DbType.Decimal, psd_ssanalysis.OthContingents)
                End If
            End If
            If psd_ssanalysis.PerOthContingents.HasValue Then
                If psd_ssanalysis.PerOthContingents = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthContingents"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOthContingents"), DbType.Decimal, psd_ssanalysis.PerOthContingents)
                End If
            End If
            If psd_ssanalysis.TotContLiab.HasValue Then
                If psd_ssanalysis.TotContLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotContLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotContLiab"), DbType.Decimal, psd_ssanalysis.TotContLiab)
                End If
            End If
            If psd_ssanalysis.PerTotContLiab.HasValue Then
                If psd_ssanalysis.PerTotContLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotContLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotContLiab"), DbType.Decimal, psd_ssanalysis.PerTotContLiab)
                End If
            End If
            If psd_ssanalysis.TotCapLiabCont.HasValue Then
                If psd_ssanalysis.TotCapLiabCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotCapLiabCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotCapLiabCont"), DbType.Decimal, psd_ssanalysis.TotCapLiabCont)
                End If
            End If
            If psd_ssanalysis.PerTotCapLiabCont.HasValue Then
                If psd_ssanalysis.PerTotCapLiabCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotCapLiabCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotCapLiabCont"), DbType.Decimal, psd_ssanalysis.PerTotCapLiabCont)
                End If
            End If
            If psd_ssanalysis.Check_.HasValue Then
                If psd_ssanalysis.Check_ = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("Check_"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("Check_"), DbType.Decimal, psd_ssanalysis.Check_)
                End If
            End If
            If psd_ssanalysis.PerCheck_.HasValue Then
                If psd_ssanalysis.PerCheck_ = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCheck_"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCheck_"), DbType.Decimal, psd_ssanalysis.PerCheck_)
                End If
            End If
            If psd_ssanalysis.INCSTIntIncome.HasValue Then
                If psd_ssanalysis.INCSTIntIncome = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTIntIncome"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTIntIncome"), DbType.Decimal, psd_ssanalysis.INCSTIntIncome)
                End If
            End If
            If psd_ssanalysis.PerINCSTIntIncome.HasValue Then
                If psd_ssanalysis.PerINCSTIntIncome = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTIntIncome"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTIntIncome"), DbType.Decimal, psd_ssanalysis.PerINCSTIntIncome)
                End If
            End If
            If psd_ssanalysis.INCSTIntExpenses.HasValue Then
                If psd_ssanalysis.INCSTIntExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTIntExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTIntExpenses"), DbType.Decimal, psd_ssanalysis.INCSTIntExpenses)
                End If
            End If
            If psd_ssanalysis.PerINCSTIntExpenses.HasValue Then
                If psd_ssanalysis.PerINCSTIntExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTIntExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTIntExpenses"), DbType.Decimal, psd_ssanalysis.PerINCSTIntExpenses)
                End If
            End If
            If psd_ssanalysis.NetIntMarginB4LL.HasValue Then
                If psd_ssanalysis.NetIntMarginB4LL = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NetIntMarginB4LL"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NetIntMarginB4LL"), DbType.Decimal, psd_ssanalysis.NetIntMarginB4LL)
                End If
            End If
            If psd_ssanalysis.PerNetIntMarginB4LL.HasValue Then
                If psd_ssanalysis.PerNetIntMarginB4LL = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNetIntMarginB4LL"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNetIntMarginB4LL"), DbType.Decimal, psd_ssanalysis.PerNetIntMarginB4LL)
                End If
            End If
            If psd_ssanalysis.LnLossExpRecov.HasValue Then
                If psd_ssanalysis.LnLossExpRecov = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LnLossExpRecov"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LnLossExpRecov"), DbType.Decimal, psd_ssanalysis.LnLossExpRecov)
                End If
            End If
            If psd_ssanalysis.PerLnLossExpRecov.HasValue Then
                If psd_ssanalysis.PerLnLossExpRecov = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLnLossExpRecov"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLnLossExpRecov"), DbType.Decimal, psd_ssanalysis.PerLnLossExpRecov)
                End If
            End If
            If psd_ssanalysis.NetIntMarginAfterLL.HasValue Then
                If psd_ssanalysis.NetIntMarginAfterLL = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NetIntMarginAfterLL"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NetIntMarginAfterLL"), DbType.Decimal, psd_ssanalysis.NetIntMarginAfterLL)
                End If
            End If
            If psd_ssanalysis.PerNetIntMarginAfterLL.HasValue Then
                If psd_ssanalysis.PerNetIntMarginAfterLL = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNetIntMarginAfterLL"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNetIntMarginAfterLL"), DbType.Decimal, psd_ssanalysis.PerNetIntMarginAfterLL)
                End If
            End If
            If psd_ssanalysis.INCSTFrgnExchange.HasValue Then
                If psd_ssanalysis.INCSTFrgnExchange = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTFrgnExchange"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTFrgnExchange"), DbType.Decimal, psd_ssanalysis.INCSTFrgnExchange)
                End If
            End If
            If psd_ssanalysis.PerINCSTFrgnExchange.HasValue Then
                If psd_ssanalysis.PerINCSTFrgnExchange = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTFrgnExchange"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTFrgnExchange"), DbType.Decimal, psd_ssanalysis.PerINCSTFrgnExchange)
                End If
            End If
            If psd_ssanalysis.INCSTCommissions.HasValue Then
                If psd_ssanalysis.INCSTCommissions = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTCommissions"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTCommissions"), DbType.Decimal, psd_ssanalysis.INCSTCommissions)
                End If
            End If
            If psd_ssanalysis.PerINCSTCommissions.HasValue Then
                If psd_ssanalysis.PerINCSTCommissions = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTCommissions"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTCommissions"), DbType.Decimal, psd_ssanalysis.PerINCSTCommissions)
                End If
            End If
            If psd_ssanalysis.INCSTFeesOthIncome.HasValue Then
                If psd_ssanalysis.INCSTFeesOthIncome = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTFeesOthIncome"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTFeesOthIncome"), DbType.Decimal, psd_ssanalysis.INCSTFeesOthIncome)
                End If
            End If
            If psd_ssanalysis.PerINCSTFeesOthIncome.HasValue Then
                If psd_ssanalysis.PerINCSTFeesOthIncome = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTFeesOthIncome"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTFeesOthIncome"), DbType.Decimal, psd_ssanalysis.PerINCSTFeesOthIncome)
                End If
            End If
            If psd_ssanalysis.NetEarnings.HasValue Then
                If psd_ssanalysis.NetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NetEarnings"), DbType.Decimal, psd_ssanalysis.NetEarnings)
                End If
            End If
            If psd_ssanalysis.PerNetEarnings.HasValue Then
                If psd_ssanalysis.PerNetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNetEarnings"), DbType.Decimal, psd_ssanalysis.PerNetEarnings)
                End If
            End If
            If psd_ssanalysis.INCSTStaffCost.HasValue Then
                If psd_ssanalysis.INCSTStaffCost = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTStaffCost"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTStaffCost"), DbType.Decimal, psd_ssanalysis.INCSTStaffCost)
                End If
            End If
            If psd_ssanalysis.PerINCSTStaffCost.HasValue Then
                If psd_ssanalysis.PerINCSTStaffCost = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTStaffCost"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTStaffCost"), DbType.Decimal, psd_ssanalysis.PerINCSTStaffCost)
                End If
            End If
            If psd_ssanalysis.INCSTDepExpenses.HasValue Then
                If psd_ssanalysis.INCSTDepExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTDepExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTDepExpenses"), DbType.Decimal, psd_ssanalysis.INCSTDepExpenses)
                End If
            End If
            If psd_ssanalysis.PerINCSTDepExpenses.HasValue Then
                If psd_ssanalysis.PerINCSTDepExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTDepExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTDepExpenses"), DbType.Decimal, psd_ssanalysis.PerINCSTDepExpenses)
                End If
            End If
            If psd_ssanalysis.INCSTOthOpExpenses.HasValue Then
                If psd_ssanalysis.INCSTOthOpExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTOthOpExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTOthOpExpenses"), DbType.Decimal, psd_ssanalysis.INCSTOthOpExpenses)
                End If
            End If
            If psd_ssanalysis.PerINCSTOthOpExpenses.HasValue Then
                If psd_ssanalysis.PerINCSTOthOpExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTOthOpExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTOthOpExpenses"), DbType.Decimal, psd_ssanalysis.PerINCSTOthOpExpenses)
                End If
            End If
            If psd_ssanalysis.OperExpenses.HasValue Then
                If psd_ssanalysis.OperExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("OperExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("OperExpenses"), DbType.Decimal, psd_ssanalysis.OperExpenses)
                End If
            End If
            If psd_ssanalysis.PerOperExpenses.HasValue Then
                If psd_ssanalysis.PerOperExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOperExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerOperExpenses"), DbType.Decimal, psd_ssanalysis.PerOperExpenses)
                End If
            End If
            If psd_ssanalysis.ProfitB4UnusualTax.HasValue Then
                If psd_ssanalysis.ProfitB4UnusualTax = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProfitB4UnusualTax"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProfitB4UnusualTax"), DbType.Decimal, psd_ssanalysis.ProfitB4UnusualTax)
                End If
            End If
            If psd_ssanalysis.PerProfitB4UnusualTax.HasValue Then
                If psd_ssanalysis.PerProfitB4UnusualTax = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProfitB4UnusualTax"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProfitB4UnusualTax"), DbType.Decimal, psd_ssanalysis.PerProfitB4UnusualTax)
                End If
            End If
            If psd_ssanalysis.INCSTUnusualIncome.HasValue Then
                If psd_ssanalysis.INCSTUnusualIncome = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTUnusualIncome"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTUnusualIncome"), DbType.Decimal, psd_ssanalysis.INCSTUnusualIncome)
                End If
            End If
            If psd_ssanalysis.PerINCSTUnusualIncome.HasValue Then
                If psd_ssanalysis.PerINCSTUnusualIncome = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTUnusualIncome"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTUnusualIncome"), DbType.Decimal, psd_ssanalysis.PerINCSTUnusualIncome)
                End If
            End If
            If psd_ssanalysis.INCSTUnusualExp.HasValue Then
                If psd_ssanalysis.INCSTUnusualExp = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTUnusualExp"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTUnusualExp"), DbType.Decimal, psd_ssanalysis.INCSTUnusualExp)
                End If
            End If
            If psd_ssanalysis.PerINCSTUnusualExp.HasValue Then
                If psd_ssanalysis.PerINCSTUnusualExp = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTUnusualExp"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTUnusualExp"), DbType.Decimal, psd_ssanalysis.PerINCSTUnusualExp)
                End If
            End If
            If psd_ssanalysis.ProfitB4TaxAfUsuItem.HasValue Then
                If psd_ssanalysis.ProfitB4TaxAfUsuItem = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProfitB4TaxAfUsuItem"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("ProfitB4TaxAfUsuItem"), DbType.Decimal, psd_ssanalysis.ProfitB4TaxAfUsuItem)
                End If
            End If
            If psd_ssanalysis.PerProfitB4TaxAfUsuItem.HasValue Then
                If psd_ssanalysis.PerProfitB4TaxAfUsuItem = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProfitB4TaxAfUsuItem"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerProfitB4TaxAfUsuItem"), DbType.Decimal, psd_ssanalysis.PerProfitB4TaxAfUsuItem)
                End If
            End If
            If psd_ssanalysis.INCSTTaxExpenses.HasValue Then
                If psd_ssanalysis.INCSTTaxExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTTaxExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTTaxExpenses"), DbType.Decimal, psd_ssanalysis.INCSTTaxExpenses)
                End If
            End If
            If psd_ssanalysis.PerINCSTTaxExpenses.HasValue Then
                If psd_ssanalysis.PerINCSTTaxExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTTaxExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTTaxExpenses"), DbType.Decimal, psd_ssanalysis.PerINCSTTaxExpenses)
                End If
            End If
            If psd_ssanalysis.INCSTProfitAftTax.HasValue Then
                If psd_ssanalysis.INCSTProfitAftTax = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTProfitAftTax"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTProfitAftTax"), DbType.Decimal, psd_ssanalysis.INCSTProfitAftTax)
                End If
            End If
            If psd_ssanalysis.PerINCSTProfitAftTax.HasValue Then
                If psd_ssanalysis.PerINCSTProfitAftTax = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTProfitAftTax"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTProfitAftTax"), DbType.Decimal, psd_ssanalysis.PerINCSTProfitAftTax)
                End If
            End If
            If psd_ssanalysis.INCSTStatResv.HasValue Then
                If psd_ssanalysis.INCSTStatResv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTStatResv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTStatResv"), DbType.Decimal, psd_ssanalysis.INCSTStatResv)
                End If
            End If
            If psd_ssanalysis.PerINCSTStatResv.HasValue Then
                If psd_ssanalysis.PerINCSTStatResv = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTStatResv"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTStatResv"), DbType.Decimal, psd_ssanalysis.PerINCSTStatResv)
                End If
            End If
            If psd_ssanalysis.INCSTDebRedReserve.HasValue Then
                If psd_ssanalysis.INCSTDebRedReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTDebRedReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTDebRedReserve"), DbType.Decimal, psd_ssanalysis.INCSTDebRedReserve)
                End If
            End If
            If psd_ssanalysis.PerINCSTDebRedReserve.HasValue Then
                If psd_ssanalysis.PerINCSTDebRedReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTDebRedReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTDebRedReserve"), DbType.Decimal, psd_ssanalysis.PerINCSTDebRedReserve)
                End If
            End If
            If psd_ssanalysis.INCSTPropDividend.HasValue Then
                If psd_ssanalysis.INCSTPropDividend = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTPropDividend"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTPropDividend"), DbType.Decimal, psd_ssanalysis.INCSTPropDividend)
                End If
            End If
            If psd_ssanalysis.PerINCSTPropDividend.HasValue Then
                If psd_ssanalysis.PerINCSTPropDividend = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTPropDividend"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTPropDividend"), DbType.Decimal, psd_ssanalysis.PerINCSTPropDividend)
                End If
            End If
            If psd_ssanalysis.INCSTScripIssues.HasValue Then
                If psd_ssanalysis.INCSTScripIssues = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTScripIssues"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTScripIssues"), DbType.Decimal, psd_ssanalysis.INCSTScripIssues)
                End If
            End If
            If psd_ssanalysis.PerINCSTScripIssues.HasValue Then
                If psd_ssanalysis.PerINCSTScripIssues = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTScripIssues"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTScripIssues"), DbType.Decimal, psd_ssanalysis.PerINCSTScripIssues)
                End If
            End If
            If psd_ssanalysis.INCSTBonusIssue.HasValue Then
                If psd_ssanalysis.INCSTBonusIssue = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTBonusIssue"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTBonusIssue"), DbType.Decimal, psd_ssanalysis.INCSTBonusIssue)
                End If
            End If
            If psd_ssanalysis.PerINCSTBonusIssue.HasValue Then
                If psd_ssanalysis.PerINCSTBonusIssue = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTBonusIssue"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTBonusIssue"), DbType.Decimal, psd_ssanalysis.PerINCSTBonusIssue)
                End If
            End If
            If psd_ssanalysis.INCSTRetainedProfit.HasValue Then
                If psd_ssanalysis.INCSTRetainedProfit = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTRetainedProfit"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTRetainedProfit"), DbType.Decimal, psd_ssanalysis.INCSTRetainedProfit)
                End If
            End If
            If psd_ssanalysis.PerINCSTRetainedProfit.HasValue Then
                If psd_ssanalysis.PerINCSTRetainedProfit = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTRetainedProfit"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTRetainedProfit"), DbType.Decimal, psd_ssanalysis.PerINCSTRetainedProfit)
                End If
            End If
            If psd_ssanalysis.INCSTRetainedProfitBF.HasValue Then
                If psd_ssanalysis.INCSTRetainedProfitBF = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTRetainedProfitBF"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTRetainedProfitBF"), DbType.Decimal, psd_ssanalysis.INCSTRetainedProfitBF)
                End If
            End If
            If psd_ssanalysis.PerINCSTRetainedProfitBF.HasValue Then
                If psd_ssanalysis.PerINCSTRetainedProfitBF = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTRetainedProfitBF"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTRetainedProfitBF"), DbType.Decimal, psd_ssanalysis.PerINCSTRetainedProfitBF)
                End If
            End If
            If psd_ssanalysis.INCSTRetainedProfitCF.HasValue Then
                If psd_ssanalysis.INCSTRetainedProfitCF = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTRetainedProfitCF"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTRetainedProfitCF"), DbType.Decimal, psd_ssanalysis.INCSTRetainedProfitCF)
                End If
            End If
            If psd_ssanalysis.PerINCSTRetainedProfitCF.HasValue Then
                If psd_ssanalysis.PerINCSTRetainedProfitCF = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTRetainedProfitCF"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTRetainedProfitCF"), DbType.Decimal, psd_ssanalysis.PerINCSTRetainedProfitCF)
                End If
            End If
            If psd_ssanalysis.INCSTCheck.HasValue Then
                If psd_ssanalysis.INCSTCheck = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTCheck"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTCheck"), DbType.Decimal, psd_ssanalysis.INCSTCheck)
                End If
            End If
            If psd_ssanalysis.PerINCSTCheck.HasValue Then
                If psd_ssanalysis.PerINCSTCheck = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTCheck"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTCheck"), DbType.Decimal, psd_ssanalysis.PerINCSTCheck)
                End If
            End If
            If psd_ssanalysis.INCSTGrossEarnings.HasValue Then
                If psd_ssanalysis.INCSTGrossEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTGrossEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("INCSTGrossEarnings"), DbType.Decimal, psd_ssanalysis.INCSTGrossEarnings)
                End If
            End If
            If psd_ssanalysis.PerINCSTGrossEarnings.HasValue Then
                If psd_ssanalysis.PerINCSTGrossEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTGrossEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerINCSTGrossEarnings"), DbType.Decimal, psd_ssanalysis.PerINCSTGrossEarnings)
                End If
            End If
            If psd_ssanalysis.PRNetIntMargin.HasValue Then
                If psd_ssanalysis.PRNetIntMargin = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRNetIntMargin"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRNetIntMargin"), DbType.Decimal, psd_ssanalysis.PRNetIntMargin)
                End If
            End If
            If psd_ssanalysis.PerPRNetIntMargin.HasValue Then
                If psd_ssanalysis.PerPRNetIntMargin = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRNetIntMargin"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRNetIntMargin"), DbType.Decimal, psd_ssanalysis.PerPRNetIntMargin)
                End If
            End If
            If psd_ssanalysis.PRLLExpByIntInc.HasValue Then
                If psd_ssanalysis.PRLLExpByIntInc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRLLExpByIntInc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRLLExpByIntInc"), DbType.Decimal, psd_ssanalysis.PRLLExpByIntInc)
                End If
            End If
            If psd_ssanalysis.PerPRLLExpByIntInc.HasValue Then
                If psd_ssanalysis.PerPRLLExpByIntInc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRLLExpByIntInc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRLLExpByIntInc"), DbType.Decimal, psd_ssanalysis.PerPRLLExpByIntInc)
                End If
            End If
            If psd_ssanalysis.PROpExpByNetEarnings.HasValue Then
                If psd_ssanalysis.PROpExpByNetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PROpExpByNetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PROpExpByNetEarnings"), DbType.Decimal, psd_ssanalysis.PROpExpByNetEarnings)
                End If
            End If
            If psd_ssanalysis.PerPROpExpByNetEarnings.HasValue Then
                If psd_ssanalysis.PerPROpExpByNetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPROpExpByNetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPROpExpByNetEarnings"), DbType.Decimal, psd_ssanalysis.PerPROpExpByNetEarnings)
                End If
            End If
            If psd_ssanalysis.PRReturnOnAssets.HasValue Then
                If psd_ssanalysis.PRReturnOnAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRReturnOnAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRReturnOnAssets"), DbType.Decimal, psd_ssanalysis.PRReturnOnAssets)
                End If
            End If
            If psd_ssanalysis.PerPRReturnOnAssets.HasValue Then
                If psd_ssanalysis.PerPRReturnOnAssets = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRReturnOnAssets"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRReturnOnAssets"), DbType.Decimal, psd_ssanalysis.PerPRReturnOnAssets)
                End If
            End If
            If psd_ssanalysis.PRReturnOnEquity.HasValue Then
                If psd_ssanalysis.PRReturnOnEquity = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRReturnOnEquity"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRReturnOnEquity"), DbType.Decimal, psd_ssanalysis.PRReturnOnEquity)
                End If
            End If
            If psd_ssanalysis.PerPRReturnOnEquity.HasValue Then
                If psd_ssanalysis.PerPRReturnOnEquity = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRReturnOnEquity"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRReturnOnEquity"), DbType.Decimal, psd_ssanalysis.PerPRReturnOnEquity)
                End If
            End If
            If psd_ssanalysis.PRNetIntIncByTotLnNet.HasValue Then
                If psd_ssanalysis.PRNetIntIncByTotLnNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRNetIntIncByTotLnNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRNetIntIncByTotLnNet"), DbType.Decimal, psd_ssanalysis.PRNetIntIncByTotLnNet)
                End If
            End If
            If psd_ssanalysis.PerPRNetIntIncByTotLnNet.HasValue Then
                If psd_ssanalysis.PerPRNetIntIncByTotLnNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRNetIntIncByTotLnNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRNetIntIncByTotLnNet"), DbType.Decimal, psd_ssanalysis.PerPRNetIntIncByTotLnNet)
                End If
            End If
            If psd_ssanalysis.PRBreakEvenYield.HasValue Then
                If psd_ssanalysis.PRBreakEvenYield = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRBreakEvenYield"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRBreakEvenYield"), DbType.Decimal, psd_ssanalysis.PRBreakEvenYield)
                End If
            End If
            If psd_ssanalysis.PerPRBreakEvenYield.HasValue Then
                If psd_ssanalysis.PerPRBreakEvenYield = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRBreakEvenYield"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRBreakEvenYield"), DbType.Decimal, psd_ssanalysis.PerPRBreakEvenYield)
                End If
            End If
            If psd_ssanalysis.PRGrossEarnAsstYield.HasValue Then
                If psd_ssanalysis.PRGrossEarnAsstYield = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRGrossEarnAsstYield"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRGrossEarnAsstYield"), DbType.Decimal, psd_ssanalysis.PRGrossEarnAsstYield)
                End If
            End If
            If psd_ssanalysis.PerPRGrossEarnAsstYield.HasValue Then
                If psd_ssanalysis.PerPRGrossEarnAsstYield = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRGrossEarnAsstYield"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRGrossEarnAsstYield"), DbType.Decimal, psd_ssanalysis.PerPRGrossEarnAsstYield)
                End If
            End If
            If psd_ssanalysis.PROthIncByAdjOpInc.HasValue Then
                If psd_ssanalysis.PROthIncByAdjOpInc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PROthIncByAdjOpInc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PROthIncByAdjOpInc"), DbType.Decimal, psd_ssanalysis.PROthIncByAdjOpInc)
                End If
            End If
            If psd_ssanalysis.PerPROthIncByAdjOpInc.HasValue Then
                If psd_ssanalysis.PerPROthIncByAdjOpInc = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPROthIncByAdjOpInc"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPROthIncByAdjOpInc"), DbType.Decimal, psd_ssanalysis.PerPROthIncByAdjOpInc)
                End If
            End If
            If psd_ssanalysis.PRIntExpByTotLnNet.HasValue Then
                If psd_ssanalysis.PRIntExpByTotLnNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRIntExpByTotLnNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PRIntExpByTotLnNet"), DbType.Decimal, psd_ssanalysis.PRIntExpByTotLnNet)
                End If
            End If
            If psd_ssanalysis.PerPRIntExpByTotLnNet.HasValue Then
                If psd_ssanalysis.PerPRIntExpByTotLnNet = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRIntExpByTotLnNet"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPRIntExpByTotLnNet"), DbType.Decimal, psd_ssanalysis.PerPRIntExpByTotLnNet)
                End If
            End If
            If psd_ssanalysis.LRTotLnByTotAsstCont.HasValue Then
                If psd_ssanalysis.LRTotLnByTotAsstCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRTotLnByTotAsstCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRTotLnByTotAsstCont"), DbType.Decimal, psd_ssanalysis.LRTotLnByTotAsstCont)
                End If
            End If
            If psd_ssanalysis.PerLRTotLnByTotAsstCont.HasValue Then
                If psd_ssanalysis.PerLRTotLnByTotAsstCont = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRTotLnByTotAsstCont"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRTotLnByTotAsstCont"), DbType.Decimal, psd_ssanalysis.PerLRTotLnByTotAsstCont)
                End If
            End If
            If psd_ssanalysis.LRTotLnByTotDepLiab.HasValue Then
                If psd_ssanalysis.LRTotLnByTotDepLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRTotLnByTotDepLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRTotLnByTotDepLiab"), DbType.Decimal, psd_ssanalysis.LRTotLnByTotDepLiab)
                End If
            End If
            If psd_ssanalysis.PerLRTotLnByTotDepLiab.HasValue Then
                If psd_ssanalysis.PerLRTotLnByTotDepLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRTotLnByTotDepLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRTotLnByTotDepLiab"), DbType.Decimal, psd_ssanalysis.PerLRTotLnByTotDepLiab)
                End If
            End If
            If psd_ssanalysis.LRBalByTotDepLiab.HasValue Then
                If psd_ssanalysis.LRBalByTotDepLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRBalByTotDepLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRBalByTotDepLiab"), DbType.Decimal, psd_ssanalysis.LRBalByTotDepLiab)
                End If
            End If
            If psd_ssanalysis.PerLRBalByTotDepLiab.HasValue Then
                If psd_ssanalysis.PerLRBalByTotDepLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRBalByTotDepLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRBalByTotDepLiab"), DbType.Decimal, psd_ssanalysis.PerLRBalByTotDepLiab)
                End If
            End If
            If psd_ssanalysis.LRDmndDepByTotDep.HasValue Then
                If psd_ssanalysis.LRDmndDepByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRDmndDepByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRDmndDepByTotDep"), DbType.Decimal, psd_ssanalysis.LRDmndDepByTotDep)
                End If
            End If
            If psd_ssanalysis.PerLRDmndDepByTotDep.HasValue Then
                If psd_ssanalysis.PerLRDmndDepByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRDmndDepByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRDmndDepByTotDep"), DbType.Decimal, psd_ssanalysis.PerLRDmndDepByTotDep)
                End If
            End If
            If psd_ssanalysis.LRSavDepByTotDep.HasValue Then
                If psd_ssanalysis.LRSavDepByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRSavDepByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRSavDepByTotDep"), DbType.Decimal, psd_ssanalysis.LRSavDepByTotDep)
                End If
            End If
            If psd_ssanalysis.PerLRSavDepByTotDep.HasValue Then
                If psd_ssanalysis.PerLRSavDepByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRSavDepByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRSavDepByTotDep"), DbType.Decimal, psd_ssanalysis.PerLRSavDepByTotDep)
                End If
            End If
            If psd_ssanalysis.LRTimeDepByTotDep.HasValue Then
                If psd_ssanalysis.LRTimeDepByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRTimeDepByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRTimeDepByTotDep"), DbType.Decimal, psd_ssanalysis.LRTimeDepByTotDep)
                End If
            End If
            If psd_ssanalysis.PerLRTimeDepByTotDep.HasValue Then
                If psd_ssanalysis.PerLRTimeDepByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRTimeDepByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRTimeDepByTotDep"), DbType.Decimal, psd_ssanalysis.PerLRTimeDepByTotDep)
                End If
            End If
            If psd_ssanalysis.LRFrgnBBalByTotDep.HasValue Then
                If psd_ssanalysis.LRFrgnBBalByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRFrgnBBalByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRFrgnBBalByTotDep"), DbType.Decimal, psd_ssanalysis.LRFrgnBBalByTotDep)
                End If
            End If
            If psd_ssanalysis.PerLRFrgnBBalByTotDep.HasValue Then
                If psd_ssanalysis.PerLRFrgnBBalByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRFrgnBBalByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRFrgnBBalByTotDep"), DbType.Decimal, psd_ssanalysis.PerLRFrgnBBalByTotDep)
                End If
            End If
            If psd_ssanalysis.LRCustFxdBalByTotDep.HasValue Then
                If psd_ssanalysis.LRCustFxdBalByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRCustFxdBalByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRCustFxdBalByTotDep"), DbType.Decimal, psd_ssanalysis.LRCustFxdBalByTotDep)
                End If
            End If
            If psd_ssanalysis.PerLRCustFxdBalByTotDep.HasValue Then
                If psd_ssanalysis.PerLRCustFxdBalByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRCustFxdBalByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRCustFxdBalByTotDep"), DbType.Decimal, psd_ssanalysis.PerLRCustFxdBalByTotDep)
                End If
            End If
            If psd_ssanalysis.LRLiquidRatio.HasValue Then
                If psd_ssanalysis.LRLiquidRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRLiquidRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRLiquidRatio"), DbType.Decimal, psd_ssanalysis.LRLiquidRatio)
                End If
            End If
            If psd_ssanalysis.PerLRLiquidRatio.HasValue Then
                If psd_ssanalysis.PerLRLiquidRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRLiquidRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRLiquidRatio"), DbType.Decimal, psd_ssanalysis.PerLRLiquidRatio)
                End If
            End If
            If psd_ssanalysis.LRFundingRatio.HasValue Then
                If psd_ssanalysis.LRFundingRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRFundingRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRFundingRatio"), DbType.Decimal, psd_ssanalysis.LRFundingRatio)
                End If
            End If
            If psd_ssanalysis.PerLRFundingRatio.HasValue Then
                If psd_ssanalysis.PerLRFundingRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRFundingRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRFundingRatio"), DbType.Decimal, psd_ssanalysis.PerLRFundingRatio)
                End If
            End If
            If psd_ssanalysis.LRLrgLiabDependence.HasValue Then
                If psd_ssanalysis.LRLrgLiabDependence = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRLrgLiabDependence"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LRLrgLiabDependence"), DbType.Decimal, psd_ssanalysis.LRLrgLiabDependence)
                End If
            End If
            If psd_ssanalysis.PerLRLrgLiabDependence.HasValue Then
                If psd_ssanalysis.PerLRLrgLiabDependence = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRLrgLiabDependence"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLRLrgLiabDependence"), DbType.Decimal, psd_ssanalysis.PerLRLrgLiabDependence)
                End If
            End If
            If psd_ssanalysis.MPDLUnd1Month.HasValue Then
                If psd_ssanalysis.MPDLUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDLUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDLUnd1Month"), DbType.Decimal, psd_ssanalysis.MPDLUnd1Month)
                End If
            End If
            If psd_ssanalysis.PerMPDLUnd1Month.HasValue Then
                If psd_ssanalysis.PerMPDLUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDLUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDLUnd1Month"), DbType.Decimal, psd_ssanalysis.PerMPDLUnd1Month)
                End If
            End If
            If psd_ssanalysis.MPDL1To3Months.HasValue Then
                If psd_ssanalysis.MPDL1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDL1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDL1To3Months"), DbType.Decimal, psd_ssanalysis.MPDL1To3Months)
                End If
            End If
            If psd_ssanalysis.PerMPDL1To3Months.HasValue Then
                If psd_ssanalysis.PerMPDL1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDL1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDL1To3Months"), DbType.Decimal, psd_ssanalysis.PerMPDL1To3Months)
                End If
            End If
            If psd_ssanalysis.MPDL3To6Months.HasValue Then
                If psd_ssanalysis.MPDL3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDL3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDL3To6Months"), DbType.Decimal, psd_ssanalysis.MPDL3To6Months)
                End If
            End If
            If psd_ssanalysis.PerMPDL3To6Months.HasValue Then
                If psd_ssanalysis.PerMPDL3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDL3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDL3To6Months"), DbType.Decimal, psd_ssanalysis.PerMPDL3To6Months)
                End If
            End If
            If psd_ssanalysis.MPDL6To12Months.HasValue Then
                If psd_ssanalysis.MPDL6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDL6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDL6To12Months"), DbType.Decimal, psd_ssanalysis.MPDL6To12Months)
                End If
            End If
            If psd_ssanalysis.PerMPDL6To12Months.HasValue Then
                If psd_ssanalysis.PerMPDL6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDL6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDL6To12Months"), DbType.Decimal, psd_ssanalysis.PerMPDL6To12Months)
                End If
            End If
            If psd_ssanalysis.MPDLOvr12Months.HasValue Then
                If psd_ssanalysis.MPDLOvr12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDLOvr12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPDLOvr12Months"), DbType.Decimal, psd_ssanalysis.MPDLOvr12Months)
                End If
            End If
            If psd_ssanalysis.PerMPDLOvr12Months.HasValue Then
                If psd_ssanalysis.PerMPDLOvr12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDLOvr12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPDLOvr12Months"), DbType.Decimal, psd_ssanalysis.PerMPDLOvr12Months)
                End If
            End If
            If psd_ssanalysis.TotalLiabilities.HasValue Then
                If psd_ssanalysis.TotalLiabilities = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalLiabilities"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalLiabilities"), DbType.Decimal, psd_ssanalysis.TotalLiabilities)
                End If
            End If
            If psd_ssanalysis.PerTotalLiabilities.HasValue Then
                If psd_ssanalysis.PerTotalLiabilities = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalLiabilities"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalLiabilities"), DbType.Decimal, psd_ssanalysis.PerTotalLiabilities)
                End If
            End If
            If psd_ssanalysis.MPLAUnd1Month.HasValue Then
                If psd_ssanalysis.MPLAUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLAUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLAUnd1Month"), DbType.Decimal, psd_ssanalysis.MPLAUnd1Month)
                End If
            End If
            If psd_ssanalysis.PerMPLAUnd1Month.HasValue Then
                If psd_ssanalysis.PerMPLAUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLAUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLAUnd1Month"), DbType.Decimal, psd_ssanalysis.PerMPLAUnd1Month)
                End If
            End If
            If psd_ssanalysis.MPLA1To3Months.HasValue Then
                If psd_ssanalysis.MPLA1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA1To3Months"), DbType.Decimal, psd_ssanalysis.MPLA1To3Months)
                End If
            End If
            If psd_ssanalysis.PerMPLA1To3Months.HasValue Then
                If psd_ssanalysis.PerMPLA1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA1To3Months"), DbType.Decimal, psd_ssanalysis.PerMPLA1To3Months)
                End If
            End If
            If psd_ssanalysis.MPLA3To6Months.HasValue Then
                If psd_ssanalysis.MPLA3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA3To6Months"), DbType.Decimal, psd_ssanalysis.MPLA3To6Months)
                End If
            End If
            If psd_ssanalysis.PerMPLA3To6Months.HasValue Then
                If psd_ssanalysis.PerMPLA3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA3To6Months"), DbType.Decimal, psd_ssanalysis.PerMPLA3To6Months)
                End If
            End If
            If psd_ssanalysis.MPLA6To12Months.HasValue Then
                If psd_ssanalysis.MPLA6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA6To12Months"), DbType.Decimal, psd_ssanalysis.MPLA6To12Months)
                End If
            End If
            If psd_ssanalysis.PerMPLA6To12Months.HasValue Then
                If psd_ssanalysis.PerMPLA6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA6To12Months"), DbType.Decimal, psd_ssanalysis.PerMPLA6To12Months)
                End If
            End If
            If psd_ssanalysis.MPLA1To3Years.HasValue Then
                If psd_ssanalysis.MPLA1To3Years = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA1To3Years"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLA1To3Years"), DbType.Decimal, psd_ssanalysis.MPLA1To3Years)
                End If
            End If
            If psd_ssanalysis.PerMPLA1To3Years.HasValue Then
                If psd_ssanalysis.PerMPLA1To3Years = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA1To3Years"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLA1To3Years"), DbType.Decimal, psd_ssanalysis.PerMPLA1To3Years)
                End If
            End If
            If psd_ssanalysis.MPLAOvr3Years.HasValue Then
                If psd_ssanalysis.MPLAOvr3Years = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLAOvr3Years"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MPLAOvr3Years"), DbType.Decimal, psd_ssanalysis.MPLAOvr3Years)
                End If
            End If
            If psd_ssanalysis.PerMPLAOvr3Years.HasValue Then
                If psd_ssanalysis.PerMPLAOvr3Years = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLAOvr3Years"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMPLAOvr3Years"), DbType.Decimal, psd_ssanalysis.PerMPLAOvr3Years)
                End If
            End If
            If psd_ssanalysis.TotLoanAdvances.HasValue Then
                If psd_ssanalysis.TotLoanAdvances = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotLoanAdvances"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotLoanAdvances"), DbType.Decimal, psd_ssanalysis.TotLoanAdvances)
                End If
            End If
            If psd_ssanalysis.PerTotLoanAdvances.HasValue Then
                If psd_ssanalysis.PerTotLoanAdvances = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotLoanAdvances"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotLoanAdvances"), DbType.Decimal, psd_ssanalysis.PerTotLoanAdvances)
                End If
            End If
            If psd_ssanalysis.CCIUnd1Month.HasValue Then
                If psd_ssanalysis.CCIUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCIUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCIUnd1Month"), DbType.Decimal, psd_ssanalysis.CCIUnd1Month)
                End If
            End If
            If psd_ssanalysis.PerCCIUnd1Month.HasValue Then
                If psd_ssanalysis.PerCCIUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCIUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCIUnd1Month"), DbType.Decimal, psd_ssanalysis.PerCCIUnd1Month)
                End If
            End If
            If psd_ssanalysis.CCI1To3Months.HasValue Then
                If psd_ssanalysis.CCI1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCI1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCI1To3Months"), DbType.Decimal, psd_ssanalysis.CCI1To3Months)
                End If
            End If
            If psd_ssanalysis.PerCCI1To3Months.HasValue Then
                If psd_ssanalysis.PerCCI1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCI1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCI1To3Months"), DbType.Decimal, psd_ssanalysis.PerCCI1To3Months)
                End If
            End If
            If psd_ssanalysis.CCI3To6Months.HasValue Then
                If psd_ssanalysis.CCI3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCI3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCI3To6Months"), DbType.Decimal, psd_ssanalysis.CCI3To6Months)
                End If
            End If
            If psd_ssanalysis.PerCCI3To6Months.HasValue Then
                If psd_ssanalysis.PerCCI3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCI3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCI3To6Months"), DbType.Decimal, psd_ssanalysis.PerCCI3To6Months)
                End If
            End If
            If psd_ssanalysis.CCI6To12Months.HasValue Then
                If psd_ssanalysis.CCI6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCI6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCI6To12Months"), DbType.Decimal, psd_ssanalysis.CCI6To12Months)
                End If
            End If
            If psd_ssanalysis.PerCCI6To12Months.HasValue Then
                If psd_ssanalysis.PerCCI6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCI6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCI6To12Months"), DbType.Decimal, psd_ssanalysis.PerCCI6To12Months)
                End If
            End If
            If psd_ssanalysis.CCIOvr12Months.HasValue Then
                If psd_ssanalysis.CCIOvr12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCIOvr12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CCIOvr12Months"), DbType.Decimal, psd_ssanalysis.CCIOvr12Months)
                End If
            End If
            If psd_ssanalysis.PerCCIOvr12Months.HasValue Then
                If psd_ssanalysis.PerCCIOvr12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCIOvr12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCCIOvr12Months"), DbType.Decimal, psd_ssanalysis.PerCCIOvr12Months)
                End If
            End If
            If psd_ssanalysis.MCCIUnd1Month.HasValue Then
                If psd_ssanalysis.MCCIUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCIUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCIUnd1Month"), DbType.Decimal, psd_ssanalysis.MCCIUnd1Month)
                End If
            End If
            If psd_ssanalysis.PerMCCIUnd1Month.HasValue Then
                If psd_ssanalysis.PerMCCIUnd1Month = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCIUnd1Month"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCIUnd1Month"), DbType.Decimal, psd_ssanalysis.PerMCCIUnd1Month)
                End If
            End If
            If psd_ssanalysis.MCCI1To3Months.HasValue Then
                If psd_ssanalysis.MCCI1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCI1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCI1To3Months"), DbType.Decimal, psd_ssanalysis.MCCI1To3Months)
                End If
            End If
            If psd_ssanalysis.PerMCCI1To3Months.HasValue Then
                If psd_ssanalysis.PerMCCI1To3Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCI1To3Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCI1To3Months"), DbType.Decimal, psd_ssanalysis.PerMCCI1To3Months)
                End If
            End If
            If psd_ssanalysis.MCCI3To6Months.HasValue Then
                If psd_ssanalysis.MCCI3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCI3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCI3To6Months"), DbType.Decimal, psd_ssanalysis.MCCI3To6Months)
                End If
            End If
            If psd_ssanalysis.PerMCCI3To6Months.HasValue Then
                If psd_ssanalysis.PerMCCI3To6Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCI3To6Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCI3To6Months"), DbType.Decimal, psd_ssanalysis.PerMCCI3To6Months)
                End If
            End If
            If psd_ssanalysis.MCCI6To12Months.HasValue Then
                If psd_ssanalysis.MCCI6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCI6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCI6To12Months"), DbType.Decimal, psd_ssanalysis.MCCI6To12Months)
                End If
            End If
            If psd_ssanalysis.PerMCCI6To12Months.HasValue Then
                If psd_ssanalysis.PerMCCI6To12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCI6To12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCI6To12Months"), DbType.Decimal, psd_ssanalysis.PerMCCI6To12Months)
                End If
            End If
            If psd_ssanalysis.MCCIOvr12Months.HasValue Then
                If psd_ssanalysis.MCCIOvr12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCIOvr12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("MCCIOvr12Months"), DbType.Decimal, psd_ssanalysis.MCCIOvr12Months)
                End If
            End If
            If psd_ssanalysis.PerMCCIOvr12Months.HasValue Then
                If psd_ssanalysis.PerMCCIOvr12Months = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCIOvr12Months"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerMCCIOvr12Months"), DbType.Decimal, psd_ssanalysis.PerMCCIOvr12Months)
                End If
            End If
            If psd_ssanalysis.PerformingLoans.HasValue Then
                If psd_ssanalysis.PerformingLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerformingLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerformingLoans"), DbType.Decimal, psd_ssanalysis.PerformingLoans)
                End If
            End If
            If psd_ssanalysis.PerPerformingLoans.HasValue Then
                If psd_ssanalysis.PerPerformingLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPerformingLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerPerformingLoans"), DbType.Decimal, psd_ssanalysis.PerPerformingLoans)
                End If
            End If
            If psd_ssanalysis.NPLSubStdLoans.HasValue Then
                If psd_ssanalysis.NPLSubStdLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLSubStdLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLSubStdLoans"), DbType.Decimal, psd_ssanalysis.NPLSubStdLoans)
                End If
            End If
            If psd_ssanalysis.PerNPLSubStdLoans.HasValue Then
                If psd_ssanalysis.PerNPLSubStdLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLSubStdLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLSubStdLoans"), DbType.Decimal, psd_ssanalysis.PerNPLSubStdLoans)
                End If
            End If
            If psd_ssanalysis.NPLDoubtLoans.HasValue Then
                If psd_ssanalysis.NPLDoubtLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLDoubtLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLDoubtLoans"), DbType.Decimal, psd_ssanalysis.NPLDoubtLoans)
                End If
            End If
            If psd_ssanalysis.PerNPLDoubtLoans.HasValue Then
                If psd_ssanalysis.PerNPLDoubtLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLDoubtLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLDoubtLoans"), DbType.Decimal, psd_ssanalysis.PerNPLDoubtLoans)
                End If
            End If
            If psd_ssanalysis.NPLLostLoans.HasValue Then
                If psd_ssanalysis.NPLLostLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLLostLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLLostLoans"), DbType.Decimal, psd_ssanalysis.NPLLostLoans)
                End If
            End If
            If psd_ssanalysis.PerNPLLostLoans.HasValue Then
                If psd_ssanalysis.PerNPLLostLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLLostLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLLostLoans"), DbType.Decimal, psd_ssanalysis.PerNPLLostLoans)
                End If
            End If
            If psd_ssanalysis.TotNonPerfLoans.HasValue Then
                If psd_ssanalysis.TotNonPerfLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotNonPerfLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotNonPerfLoans"), DbType.Decimal, psd_ssanalysis.TotNonPerfLoans)
                End If
            End If
            If psd_ssanalysis.PerTotNonPerfLoans.HasValue Then
                If psd_ssanalysis.PerTotNonPerfLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotNonPerfLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotNonPerfLoans"), DbType.Decimal, psd_ssanalysis.PerTotNonPerfLoans)
                End If
            End If
            If psd_ssanalysis.TotalLoans.HasValue Then
                If psd_ssanalysis.TotalLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("TotalLoans"), DbType.Decimal, psd_ssanalysis.TotalLoans)
                End If
            End If
            If psd_ssanalysis.PerTotalLoans.HasValue Then
                If psd_ssanalysis.PerTotalLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerTotalLoans"), DbType.Decimal, psd_ssanalysis.PerTotalLoans)
                End If
            End If
            If psd_ssanalysis.NPLByTotLnGross.HasValue Then
                If psd_ssanalysis.NPLByTotLnGross = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLByTotLnGross"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLByTotLnGross"), DbType.Decimal, psd_ssanalysis.NPLByTotLnGross)
                End If
            End If
            If psd_ssanalysis.PerNPLByTotLnGross.HasValue Then
                If psd_ssanalysis.PerNPLByTotLnGross = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLByTotLnGross"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLByTotLnGross"), DbType.Decimal, psd_ssanalysis.PerNPLByTotLnGross)
                End If
            End If
            If psd_ssanalysis.LLPByTotLnGross.HasValue Then
                If psd_ssanalysis.LLPByTotLnGross = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LLPByTotLnGross"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LLPByTotLnGross"), DbType.Decimal, psd_ssanalysis.LLPByTotLnGross)
                End If
            End If
            If psd_ssanalysis.PerLLPByTotLnGross.HasValue Then
                If psd_ssanalysis.PerLLPByTotLnGross = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLLPByTotLnGross"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLLPByTotLnGross"), DbType.Decimal, psd_ssanalysis.PerLLPByTotLnGross)
                End If
            End If
            If psd_ssanalysis.LLPByNPL.HasValue Then
                If psd_ssanalysis.LLPByNPL = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LLPByNPL"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LLPByNPL"), DbType.Decimal, psd_ssanalysis.LLPByNPL)
                End If
            End If
            If psd_ssanalysis.PerLLPByNPL.HasValue Then
                If psd_ssanalysis.PerLLPByNPL = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLLPByNPL"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLLPByNPL"), DbType.Decimal, psd_ssanalysis.PerLLPByNPL)
                End If
            End If
            If psd_ssanalysis.NPLByCapReserve.HasValue Then
                If psd_ssanalysis.NPLByCapReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLByCapReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("NPLByCapReserve"), DbType.Decimal, psd_ssanalysis.NPLByCapReserve)
                End If
            End If
            If psd_ssanalysis.PerNPLByCapReserve.HasValue Then
                If psd_ssanalysis.PerNPLByCapReserve = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLByCapReserve"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerNPLByCapReserve"), DbType.Decimal, psd_ssanalysis.PerNPLByCapReserve)
                End If
            End If
            If psd_ssanalysis.LoanYield.HasValue Then
                If psd_ssanalysis.LoanYield = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanYield"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanYield"), DbType.Decimal, psd_ssanalysis.LoanYield)
                End If
            End If
            If psd_ssanalysis.PerLoanYield.HasValue Then
                If psd_ssanalysis.PerLoanYield = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLoanYield"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLoanYield"), DbType.Decimal, psd_ssanalysis.PerLoanYield)
                End If
            End If
            If psd_ssanalysis.LoanLossChargeOff.HasValue Then
                If psd_ssanalysis.LoanLossChargeOff = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanLossChargeOff"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LoanLossChargeOff"), DbType.Decimal, psd_ssanalysis.LoanLossChargeOff)
                End If
            End If
            If psd_ssanalysis.PerLoanLossChargeOff.HasValue Then
                If psd_ssanalysis.PerLoanLossChargeOff = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLoanLossChargeOff"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerLoanLossChargeOff"), DbType.Decimal, psd_ssanalysis.PerLoanLossChargeOff)
                End If
            End If
            If psd_ssanalysis.CARTier1Capital.HasValue Then
                If psd_ssanalysis.CARTier1Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTier1Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTier1Capital"), DbType.Decimal, psd_ssanalysis.CARTier1Capital)
                End If
            End If
            If psd_ssanalysis.PerCARTier1Capital.HasValue Then
                If psd_ssanalysis.PerCARTier1Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTier1Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTier1Capital"), DbType.Decimal, psd_ssanalysis.PerCARTier1Capital)
                End If
            End If
            If psd_ssanalysis.CARTier2Capital.HasValue Then
                If psd_ssanalysis.CARTier2Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTier2Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTier2Capital"), DbType.Decimal, psd_ssanalysis.CARTier2Capital)
                End If
            End If
            If psd_ssanalysis.PerCARTier2Capital.HasValue Then
                If psd_ssanalysis.PerCARTier2Capital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTier2Capital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTier2Capital"), DbType.Decimal, psd_ssanalysis.PerCARTier2Capital)
                End If
            End If
            If psd_ssanalysis.CARAdjCapital.HasValue Then
                If psd_ssanalysis.CARAdjCapital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARAdjCapital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARAdjCapital"), DbType.Decimal, psd_ssanalysis.CARAdjCapital)
                End If
            End If
            If psd_ssanalysis.PerCARAdjCapital.HasValue Then
                If psd_ssanalysis.PerCARAdjCapital = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARAdjCapital"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARAdjCapital"), DbType.Decimal, psd_ssanalysis.PerCARAdjCapital)
                End If
            End If
            If psd_ssanalysis.CARRiskWeightAsst.HasValue Then
                If psd_ssanalysis.CARRiskWeightAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARRiskWeightAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARRiskWeightAsst"), DbType.Decimal, psd_ssanalysis.CARRiskWeightAsst)
                End If
            End If
            If psd_ssanalysis.PerCARRiskWeightAsst.HasValue Then
                If psd_ssanalysis.PerCARRiskWeightAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARRiskWeightAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARRiskWeightAsst"), DbType.Decimal, psd_ssanalysis.PerCARRiskWeightAsst)
                End If
            End If
            If psd_ssanalysis.CARAdjCptlByRisWAsst.HasValue Then
                If psd_ssanalysis.CARAdjCptlByRisWAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARAdjCptlByRisWAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARAdjCptlByRisWAsst"), DbType.Decimal, psd_ssanalysis.CARAdjCptlByRisWAsst)
                End If
            End If
            If psd_ssanalysis.PerCARAdjCptlByRisWAsst.HasValue Then
                If psd_ssanalysis.PerCARAdjCptlByRisWAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARAdjCptlByRisWAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARAdjCptlByRisWAsst"), DbType.Decimal, psd_ssanalysis.PerCARAdjCptlByRisWAsst)
                End If
            End If
            If psd_ssanalysis.CARAdjCptlRatio.HasValue Then
                If psd_ssanalysis.CARAdjCptlRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARAdjCptlRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARAdjCptlRatio"), DbType.Decimal, psd_ssanalysis.CARAdjCptlRatio)
                End If
            End If
            If psd_ssanalysis.PerCARAdjCptlRatio.HasValue Then
                If psd_ssanalysis.PerCARAdjCptlRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARAdjCptlRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARAdjCptlRatio"), DbType.Decimal, psd_ssanalysis.PerCARAdjCptlRatio)
                End If
            End If
            If psd_ssanalysis.CARTotFxdAsstByCptl.HasValue Then
                If psd_ssanalysis.CARTotFxdAsstByCptl = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTotFxdAsstByCptl"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTotFxdAsstByCptl"), DbType.Decimal, psd_ssanalysis.CARTotFxdAsstByCptl)
                End If
            End If
            If psd_ssanalysis.PerCARTotFxdAsstByCptl.HasValue Then
                If psd_ssanalysis.PerCARTotFxdAsstByCptl = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTotFxdAsstByCptl"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTotFxdAsstByCptl"), DbType.Decimal, psd_ssanalysis.PerCARTotFxdAsstByCptl)
                End If
            End If
            If psd_ssanalysis.CARTCptlFormRatio.HasValue Then
                If psd_ssanalysis.CARTCptlFormRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTCptlFormRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTCptlFormRatio"), DbType.Decimal, psd_ssanalysis.CARTCptlFormRatio)
                End If
            End If
            If psd_ssanalysis.PerCARTCptlFormRatio.HasValue Then
                If psd_ssanalysis.PerCARTCptlFormRatio = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTCptlFormRatio"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTCptlFormRatio"), DbType.Decimal, psd_ssanalysis.PerCARTCptlFormRatio)
                End If
            End If
            If psd_ssanalysis.CARTDividPayout.HasValue Then
                If psd_ssanalysis.CARTDividPayout = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTDividPayout"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CARTDividPayout"), DbType.Decimal, psd_ssanalysis.CARTDividPayout)
                End If
            End If
            If psd_ssanalysis.PerCARTDividPayout.HasValue Then
                If psd_ssanalysis.PerCARTDividPayout = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTDividPayout"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerCARTDividPayout"), DbType.Decimal, psd_ssanalysis.PerCARTDividPayout)
                End If
            End If
            If psd_ssanalysis.EBFundBased.HasValue Then
                If psd_ssanalysis.EBFundBased = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBFundBased"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBFundBased"), DbType.Decimal, psd_ssanalysis.EBFundBased)
                End If
            End If
            If psd_ssanalysis.PerEBFundBased.HasValue Then
                If psd_ssanalysis.PerEBFundBased = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBFundBased"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBFundBased"), DbType.Decimal, psd_ssanalysis.PerEBFundBased)
                End If
            End If
            If psd_ssanalysis.EBForeignExchange.HasValue Then
                If psd_ssanalysis.EBForeignExchange = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBForeignExchange"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBForeignExchange"), DbType.Decimal, psd_ssanalysis.EBForeignExchange)
                End If
            End If
            If psd_ssanalysis.PerEBForeignExchange.HasValue Then
                If psd_ssanalysis.PerEBForeignExchange = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBForeignExchange"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBForeignExchange"), DbType.Decimal, psd_ssanalysis.PerEBForeignExchange)
                End If
            End If
            If psd_ssanalysis.EBCommisions.HasValue Then
                If psd_ssanalysis.EBCommisions = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBCommisions"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBCommisions"), DbType.Decimal, psd_ssanalysis.EBCommisions)
                End If
            End If
            If psd_ssanalysis.PerEBCommisions.HasValue Then
                If psd_ssanalysis.PerEBCommisions = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBCommisions"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBCommisions"), DbType.Decimal, psd_ssanalysis.PerEBCommisions)
                End If
            End If
            If psd_ssanalysis.EBFeesOther.HasValue Then
                If psd_ssanalysis.EBFeesOther = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBFeesOther"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("EBFeesOther"), DbType.Decimal, psd_ssanalysis.EBFeesOther)
                End If
            End If
            If psd_ssanalysis.PerEBFeesOther.HasValue Then
                If psd_ssanalysis.PerEBFeesOther = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBFeesOther"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerEBFeesOther"), DbType.Decimal, psd_ssanalysis.PerEBFeesOther)
                End If
            End If
            If psd_ssanalysis.SIAvgEmployees.HasValue Then
                If psd_ssanalysis.SIAvgEmployees = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SIAvgEmployees"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SIAvgEmployees"), DbType.Decimal, psd_ssanalysis.SIAvgEmployees)
                End If
            End If
            If psd_ssanalysis.PerSIAvgEmployees.HasValue Then
                If psd_ssanalysis.PerSIAvgEmployees = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSIAvgEmployees"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSIAvgEmployees"), DbType.Decimal, psd_ssanalysis.PerSIAvgEmployees)
                End If
            End If
            If psd_ssanalysis.SIAvgStaffCTC.HasValue Then
                If psd_ssanalysis.SIAvgStaffCTC = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SIAvgStaffCTC"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SIAvgStaffCTC"), DbType.Decimal, psd_ssanalysis.SIAvgStaffCTC)
                End If
            End If
            If psd_ssanalysis.PerSIAvgStaffCTC.HasValue Then
                If psd_ssanalysis.PerSIAvgStaffCTC = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSIAvgStaffCTC"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSIAvgStaffCTC"), DbType.Decimal, psd_ssanalysis.PerSIAvgStaffCTC)
                End If
            End If
            If psd_ssanalysis.SINetEarnings.HasValue Then
                If psd_ssanalysis.SINetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SINetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SINetEarnings"), DbType.Decimal, psd_ssanalysis.SINetEarnings)
                End If
            End If
            If psd_ssanalysis.PerSINetEarnings.HasValue Then
                If psd_ssanalysis.PerSINetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSINetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSINetEarnings"), DbType.Decimal, psd_ssanalysis.PerSINetEarnings)
                End If
            End If
            If psd_ssanalysis.SICTCByNetEarnings.HasValue Then
                If psd_ssanalysis.SICTCByNetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SICTCByNetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SICTCByNetEarnings"), DbType.Decimal, psd_ssanalysis.SICTCByNetEarnings)
                End If
            End If
            If psd_ssanalysis.PerSICTCByNetEarnings.HasValue Then
                If psd_ssanalysis.PerSICTCByNetEarnings = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSICTCByNetEarnings"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSICTCByNetEarnings"), DbType.Decimal, psd_ssanalysis.PerSICTCByNetEarnings)
                End If
            End If
            If psd_ssanalysis.SICTCByOpExpenses.HasValue Then
                If psd_ssanalysis.SICTCByOpExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("SICTCByOpExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("SICTCByOpExpenses"), DbType.Decimal, psd_ssanalysis.SICTCByOpExpenses)
                End If
            End If
            If psd_ssanalysis.PerSICTCByOpExpenses.HasValue Then
                If psd_ssanalysis.PerSICTCByOpExpenses = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSICTCByOpExpenses"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerSICTCByOpExpenses"), DbType.Decimal, psd_ssanalysis.PerSICTCByOpExpenses)
                End If
            End If
            If psd_ssanalysis.IRCAAdjCptWeiAsst.HasValue Then
                If psd_ssanalysis.IRCAAdjCptWeiAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRCAAdjCptWeiAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRCAAdjCptWeiAsst"), DbType.Decimal, psd_ssanalysis.IRCAAdjCptWeiAsst)
                End If
            End If
            If psd_ssanalysis.PerIRCAAdjCptWeiAsst.HasValue Then
                If psd_ssanalysis.PerIRCAAdjCptWeiAsst = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRCAAdjCptWeiAsst"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRCAAdjCptWeiAsst"), DbType.Decimal, psd_ssanalysis.PerIRCAAdjCptWeiAsst)
                End If
            End If
            If psd_ssanalysis.IRCATier1Cpt.HasValue Then
                If psd_ssanalysis.IRCATier1Cpt = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRCATier1Cpt"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRCATier1Cpt"), DbType.Decimal, psd_ssanalysis.IRCATier1Cpt)
                End If
            End If
            If psd_ssanalysis.PerIRCATier1Cpt.HasValue Then
                If psd_ssanalysis.PerIRCATier1Cpt = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRCATier1Cpt"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRCATier1Cpt"), DbType.Decimal, psd_ssanalysis.PerIRCATier1Cpt)
                End If
            End If
            If psd_ssanalysis.IRANPLByLoans.HasValue Then
                If psd_ssanalysis.IRANPLByLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRANPLByLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRANPLByLoans"), DbType.Decimal, psd_ssanalysis.IRANPLByLoans)
                End If
            End If
            If psd_ssanalysis.PerIRANPLByLoans.HasValue Then
                If psd_ssanalysis.PerIRANPLByLoans = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRANPLByLoans"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRANPLByLoans"), DbType.Decimal, psd_ssanalysis.PerIRANPLByLoans)
                End If
            End If
            If psd_ssanalysis.IRALLProvByLn.HasValue Then
                If psd_ssanalysis.IRALLProvByLn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRALLProvByLn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRALLProvByLn"), DbType.Decimal, psd_ssanalysis.IRALLProvByLn)
                End If
            End If
            If psd_ssanalysis.PerIRALLProvByLn.HasValue Then
                If psd_ssanalysis.PerIRALLProvByLn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRALLProvByLn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRALLProvByLn"), DbType.Decimal, psd_ssanalysis.PerIRALLProvByLn)
                End If
            End If
            If psd_ssanalysis.IRLLProvByNPLn.HasValue Then
                If psd_ssanalysis.IRLLProvByNPLn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLLProvByNPLn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLLProvByNPLn"), DbType.Decimal, psd_ssanalysis.IRLLProvByNPLn)
                End If
            End If
            If psd_ssanalysis.PerIRLLProvByNPLn.HasValue Then
                If psd_ssanalysis.PerIRLLProvByNPLn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLLProvByNPLn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLLProvByNPLn"), DbType.Decimal, psd_ssanalysis.PerIRLLProvByNPLn)
                End If
            End If
            If psd_ssanalysis.IRLLAByTotDep.HasValue Then
                If psd_ssanalysis.IRLLAByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLLAByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLLAByTotDep"), DbType.Decimal, psd_ssanalysis.IRLLAByTotDep)
                End If
            End If
            If psd_ssanalysis.PerIRLLAByTotDep.HasValue Then
                If psd_ssanalysis.PerIRLLAByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLLAByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLLAByTotDep"), DbType.Decimal, psd_ssanalysis.PerIRLLAByTotDep)
                End If
            End If
            If psd_ssanalysis.IRLTotLnBy.HasValue Then
                If psd_ssanalysis.IRLTotLnBy = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLTotLnBy"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLTotLnBy"), DbType.Decimal, psd_ssanalysis.IRLTotLnBy)
                End If
            End If
            If psd_ssanalysis.PerIRLTotLnBy.HasValue Then
                If psd_ssanalysis.PerIRLTotLnBy = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLTotLnBy"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLTotLnBy"), DbType.Decimal, psd_ssanalysis.PerIRLTotLnBy)
                End If
            End If
            If psd_ssanalysis.IRLDDByTotDep.HasValue Then
                If psd_ssanalysis.IRLDDByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLDDByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLDDByTotDep"), DbType.Decimal, psd_ssanalysis.IRLDDByTotDep)
                End If
            End If
            If psd_ssanalysis.PerIRLDDByTotDep.HasValue Then
                If psd_ssanalysis.PerIRLDDByTotDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLDDByTotDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLDDByTotDep"), DbType.Decimal, psd_ssanalysis.PerIRLDDByTotDep)
                End If
            End If
            If psd_ssanalysis.IRLSaveDep.HasValue Then
                If psd_ssanalysis.IRLSaveDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLSaveDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLSaveDep"), DbType.Decimal, psd_ssanalysis.IRLSaveDep)
                End If
            End If
            If psd_ssanalysis.PerIRLSaveDep.HasValue Then
                If psd_ssanalysis.PerIRLSaveDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLSaveDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLSaveDep"), DbType.Decimal, psd_ssanalysis.PerIRLSaveDep)
                End If
            End If
            If psd_ssanalysis.IRLTimeDep.HasValue Then
                If psd_ssanalysis.IRLTimeDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLTimeDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLTimeDep"), DbType.Decimal, psd_ssanalysis.IRLTimeDep)
                End If
            End If
            If psd_ssanalysis.PerIRLTimeDep.HasValue Then
                If psd_ssanalysis.PerIRLTimeDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLTimeDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLTimeDep"), DbType.Decimal, psd_ssanalysis.PerIRLTimeDep)
                End If
            End If
            If psd_ssanalysis.IRLPubSecDep.HasValue Then
                If psd_ssanalysis.IRLPubSecDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLPubSecDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLPubSecDep"), DbType.Decimal, psd_ssanalysis.IRLPubSecDep)
                End If
            End If
            If psd_ssanalysis.PerIRLPubSecDep.HasValue Then
                If psd_ssanalysis.PerIRLPubSecDep = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLPubSecDep"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLPubSecDep"), DbType.Decimal, psd_ssanalysis.PerIRLPubSecDep)
                End If
            End If
            If psd_ssanalysis.IRLCBNLR.HasValue Then
                If psd_ssanalysis.IRLCBNLR = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLCBNLR"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLCBNLR"), DbType.Decimal, psd_ssanalysis.IRLCBNLR)
                End If
            End If
            If psd_ssanalysis.PerIRLCBNLR.HasValue Then
                If psd_ssanalysis.PerIRLCBNLR = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLCBNLR"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLCBNLR"), DbType.Decimal, psd_ssanalysis.PerIRLCBNLR)
                End If
            End If
            If psd_ssanalysis.IRLCBNCRes.HasValue Then
                If psd_ssanalysis.IRLCBNCRes = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLCBNCRes"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IRLCBNCRes"), DbType.Decimal, psd_ssanalysis.IRLCBNCRes)
                End If
            End If
            If psd_ssanalysis.PerIRLCBNCRes.HasValue Then
                If psd_ssanalysis.PerIRLCBNCRes = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLCBNCRes"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIRLCBNCRes"), DbType.Decimal, psd_ssanalysis.PerIRLCBNCRes)
                End If
            End If
            If psd_ssanalysis.IREPROE.HasValue Then
                If psd_ssanalysis.IREPROE = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPROE"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPROE"), DbType.Decimal, psd_ssanalysis.IREPROE)
                End If
            End If
            If psd_ssanalysis.PerIREPROE.HasValue Then
                If psd_ssanalysis.PerIREPROE = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPROE"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPROE"), DbType.Decimal, psd_ssanalysis.PerIREPROE)
                End If
            End If
            If psd_ssanalysis.IREPROA.HasValue Then
                If psd_ssanalysis.IREPROA = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPROA"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPROA"), DbType.Decimal, psd_ssanalysis.IREPROA)
                End If
            End If
            If psd_ssanalysis.PerIREPROA.HasValue Then
                If psd_ssanalysis.PerIREPROA = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPROA"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPROA"), DbType.Decimal, psd_ssanalysis.PerIREPROA)
                End If
            End If
            If psd_ssanalysis.IREPNIM.HasValue Then
                If psd_ssanalysis.IREPNIM = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPNIM"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPNIM"), DbType.Decimal, psd_ssanalysis.IREPNIM)
                End If
            End If
            If psd_ssanalysis.PerIREPNIM.HasValue Then
                If psd_ssanalysis.PerIREPNIM = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPNIM"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPNIM"), DbType.Decimal, psd_ssanalysis.PerIREPNIM)
                End If
            End If
            If psd_ssanalysis.IREPOpExp.HasValue Then
                If psd_ssanalysis.IREPOpExp = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPOpExp"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPOpExp"), DbType.Decimal, psd_ssanalysis.IREPOpExp)
                End If
            End If
            If psd_ssanalysis.PerIREPOpExp.HasValue Then
                If psd_ssanalysis.PerIREPOpExp = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPOpExp"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPOpExp"), DbType.Decimal, psd_ssanalysis.PerIREPOpExp)
                End If
            End If
            If psd_ssanalysis.IREPGrossEarn.HasValue Then
                If psd_ssanalysis.IREPGrossEarn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPGrossEarn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPGrossEarn"), DbType.Decimal, psd_ssanalysis.IREPGrossEarn)
                End If
            End If
            If psd_ssanalysis.PerIREPGrossEarn.HasValue Then
                If psd_ssanalysis.PerIREPGrossEarn = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPGrossEarn"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPGrossEarn"), DbType.Decimal, psd_ssanalysis.PerIREPGrossEarn)
                End If
            End If
            If psd_ssanalysis.IREPStaffCTC.HasValue Then
                If psd_ssanalysis.IREPStaffCTC = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPStaffCTC"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPStaffCTC"), DbType.Decimal, psd_ssanalysis.IREPStaffCTC)
                End If
            End If
            If psd_ssanalysis.PerIREPStaffCTC.HasValue Then
                If psd_ssanalysis.PerIREPStaffCTC = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPStaffCTC"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPStaffCTC"), DbType.Decimal, psd_ssanalysis.PerIREPStaffCTC)
                End If
            End If
            If psd_ssanalysis.IREPEarnPerShare.HasValue Then
                If psd_ssanalysis.IREPEarnPerShare = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPEarnPerShare"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("IREPEarnPerShare"), DbType.Decimal, psd_ssanalysis.IREPEarnPerShare)
                End If
            End If
            If psd_ssanalysis.PerIREPEarnPerShare.HasValue Then
                If psd_ssanalysis.PerIREPEarnPerShare = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPEarnPerShare"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerIREPEarnPerShare"), DbType.Decimal, psd_ssanalysis.PerIREPEarnPerShare)
                End If
            End If
            If psd_ssanalysis.BRCaptAdeq.HasValue Then
                If psd_ssanalysis.BRCaptAdeq = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRCaptAdeq"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRCaptAdeq"), DbType.Decimal, psd_ssanalysis.BRCaptAdeq)
                End If
            End If
            If psd_ssanalysis.PerBRCaptAdeq.HasValue Then
                If psd_ssanalysis.PerBRCaptAdeq = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRCaptAdeq"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRCaptAdeq"), DbType.Decimal, psd_ssanalysis.PerBRCaptAdeq)
                End If
            End If
            If psd_ssanalysis.BRAsstQuty.HasValue Then
                If psd_ssanalysis.BRAsstQuty = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRAsstQuty"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRAsstQuty"), DbType.Decimal, psd_ssanalysis.BRAsstQuty)
                End If
            End If
            If psd_ssanalysis.PerBRAsstQuty.HasValue Then
                If psd_ssanalysis.PerBRAsstQuty = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRAsstQuty"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRAsstQuty"), DbType.Decimal, psd_ssanalysis.PerBRAsstQuty)
                End If
            End If
            If psd_ssanalysis.BRLiquidity.HasValue Then
                If psd_ssanalysis.BRLiquidity = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRLiquidity"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRLiquidity"), DbType.Decimal, psd_ssanalysis.BRLiquidity)
                End If
            End If
            If psd_ssanalysis.PerBRLiquidity.HasValue Then
                If psd_ssanalysis.PerBRLiquidity = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRLiquidity"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRLiquidity"), DbType.Decimal, psd_ssanalysis.PerBRLiquidity)
                End If
            End If
            If psd_ssanalysis.BRProfitability.HasValue Then
                If psd_ssanalysis.BRProfitability = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRProfitability"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRProfitability"), DbType.Decimal, psd_ssanalysis.BRProfitability)
                End If
            End If
            If psd_ssanalysis.PerBRProfitability.HasValue Then
                If psd_ssanalysis.PerBRProfitability = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRProfitability"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRProfitability"), DbType.Decimal, psd_ssanalysis.PerBRProfitability)
                End If
            End If
            If psd_ssanalysis.BRContLiab.HasValue Then
                If psd_ssanalysis.BRContLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRContLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRContLiab"), DbType.Decimal, psd_ssanalysis.BRContLiab)
                End If
            End If
            If psd_ssanalysis.PerBRContLiab.HasValue Then
                If psd_ssanalysis.PerBRContLiab = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRContLiab"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRContLiab"), DbType.Decimal, psd_ssanalysis.PerBRContLiab)
                End If
            End If
            If psd_ssanalysis.BRQuantScore.HasValue Then
                If psd_ssanalysis.BRQuantScore = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRQuantScore"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRQuantScore"), DbType.Decimal, psd_ssanalysis.BRQuantScore)
                End If
            End If
            If psd_ssanalysis.PerBRQuantScore.HasValue Then
                If psd_ssanalysis.PerBRQuantScore = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRQuantScore"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRQuantScore"), DbType.Decimal, psd_ssanalysis.PerBRQuantScore)
                End If
            End If
            If psd_ssanalysis.BRMngQuality.HasValue Then
                If psd_ssanalysis.BRMngQuality = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRMngQuality"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRMngQuality"), DbType.Decimal, psd_ssanalysis.BRMngQuality)
                End If
            End If
            If psd_ssanalysis.PerBRMngQuality.HasValue Then
                If psd_ssanalysis.PerBRMngQuality = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRMngQuality"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRMngQuality"), DbType.Decimal, psd_ssanalysis.PerBRMngQuality)
                End If
            End If
            If psd_ssanalysis.BRPubConf.HasValue Then
                If psd_ssanalysis.BRPubConf = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRPubConf"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRPubConf"), DbType.Decimal, psd_ssanalysis.BRPubConf)
                End If
            End If
            If psd_ssanalysis.PerBRPubConf.HasValue Then
                If psd_ssanalysis.PerBRPubConf = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRPubConf"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRPubConf"), DbType.Decimal, psd_ssanalysis.PerBRPubConf)
                End If
            End If
            If psd_ssanalysis.BRMrktDom.HasValue Then
                If psd_ssanalysis.BRMrktDom = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRMrktDom"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRMrktDom"), DbType.Decimal, psd_ssanalysis.BRMrktDom)
                End If
            End If
            If psd_ssanalysis.PerBRMrktDom.HasValue Then
                If psd_ssanalysis.PerBRMrktDom = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRMrktDom"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRMrktDom"), DbType.Decimal, psd_ssanalysis.PerBRMrktDom)
                End If
            End If
            If psd_ssanalysis.BRQltyOfFin.HasValue Then
                If psd_ssanalysis.BRQltyOfFin = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRQltyOfFin"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRQltyOfFin"), DbType.Decimal, psd_ssanalysis.BRQltyOfFin)
                End If
            End If
            If psd_ssanalysis.PerBRQltyOfFin.HasValue Then
                If psd_ssanalysis.PerBRQltyOfFin = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRQltyOfFin"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRQltyOfFin"), DbType.Decimal, psd_ssanalysis.PerBRQltyOfFin)
                End If
            End If
            If psd_ssanalysis.BRExRating.HasValue Then
                If psd_ssanalysis.BRExRating = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRExRating"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRExRating"), DbType.Decimal, psd_ssanalysis.BRExRating)
                End If
            End If
            If psd_ssanalysis.PerBRExRating.HasValue Then
                If psd_ssanalysis.PerBRExRating = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRExRating"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRExRating"), DbType.Decimal, psd_ssanalysis.PerBRExRating)
                End If
            End If
            If psd_ssanalysis.BRStPrBeh.HasValue Then
                If psd_ssanalysis.BRStPrBeh = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRStPrBeh"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRStPrBeh"), DbType.Decimal, psd_ssanalysis.BRStPrBeh)
                End If
            End If
            If psd_ssanalysis.PerBRStPrBeh.HasValue Then
                If psd_ssanalysis.PerBRStPrBeh = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRStPrBeh"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRStPrBeh"), DbType.Decimal, psd_ssanalysis.PerBRStPrBeh)
                End If
            End If
            If psd_ssanalysis.BRQltyScore.HasValue Then
                If psd_ssanalysis.BRQltyScore = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRQltyScore"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRQltyScore"), DbType.Decimal, psd_ssanalysis.BRQltyScore)
                End If
            End If
            If psd_ssanalysis.PerBRQltyScore.HasValue Then
                If psd_ssanalysis.PerBRQltyScore = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRQltyScore"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRQltyScore"), DbType.Decimal, psd_ssanalysis.PerBRQltyScore)
                End If
            End If
            If psd_ssanalysis.BRRating.HasValue Then
                If psd_ssanalysis.BRRating = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRRating"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("BRRating"), DbType.Decimal, psd_ssanalysis.BRRating)
                End If
            End If
            If psd_ssanalysis.PerBRRating.HasValue Then
                If psd_ssanalysis.PerBRRating = Decimal.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRRating"), DbType.Decimal, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("PerBRRating"), DbType.Decimal, psd_ssanalysis.PerBRRating)
                End If
            End If
            If psd_ssanalysis.CreatedBy.HasValue Then
                If psd_ssanalysis.CreatedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, psd_ssanalysis.CreatedBy)
                End If
            End If
            If psd_ssanalysis.CreatedOn.HasValue Then
                If psd_ssanalysis.CreatedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, psd_ssanalysis.CreatedOn)
                End If
            End If
            If psd_ssanalysis.LastModifiedBy.HasValue Then
                If psd_ssanalysis.LastModifiedBy = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, psd_ssanalysis.LastModifiedBy)
                End If
            End If
            If psd_ssanalysis.LastModifiedOn.HasValue Then
                If psd_ssanalysis.LastModifiedOn = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, psd_ssanalysis.LastModifiedOn)
                End If
            End If
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("SSAnalysisId"), DbType.Int32, psd_ssanalysis.SSAnalysisId)
            End If
            Try
                If transaction Is Nothing Then
                    Return db.ExecuteNonQuery(dbCommand)
                Else
                    Return db.ExecuteNonQuery(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function
    End Class 
    
End Namespace
