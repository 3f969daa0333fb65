Imports System

Namespace Model
	''' <summary>
	''' One bank's statement analysis at a date (table psd_SSAnalysis): the bank, the analysis date,
	''' each amount or ratio of the statement with its Per percentage beside it, and the four audit
	''' columns. Each property's AdDbColumnInfoAttribute describes its column.
	''' </summary>
	Public Class psd_SSAnalysis
		Inherits AdEntity

#Region "Model Properties"
	
	Private _SSAnalysisId As System.Nullable(Of Integer)
	Private _BankId As System.Nullable(Of Integer)
	Private _AnalysisDate As System.Nullable(Of Date)
	Private _CashEquivalent As System.Nullable(Of Decimal)
	Private _PerCashEquivalent As System.Nullable(Of Decimal)
	Private _Bills As System.Nullable(Of Decimal)
	Private _PerBills As System.Nullable(Of Decimal)
	Private _QuotedInvestments As System.Nullable(Of Decimal)
	Private _PerQuotedInvestments As System.Nullable(Of Decimal)
	Private _LiquidAssets As System.Nullable(Of Decimal)
	Private _PerLiquidAssets As System.Nullable(Of Decimal)
	Private _BalNigerianBank As System.Nullable(Of Decimal)
	Private _PerBalNigerianBank As System.Nullable(Of Decimal)
	Private _BalOutNigerianBank As System.Nullable(Of Decimal)
	Private _PerBalOutNigerianBank As System.Nullable(Of Decimal)
	Private _BalOtherFls As System.Nullable(Of Decimal)
	Private _PerBalOtherFls As System.Nullable(Of Decimal)
	Private _ProvNonPref As System.Nullable(Of Decimal)
	Private _PerProvNonPref As System.Nullable(Of Decimal)
	Private _Totalbalance As System.Nullable(Of Decimal)
	Private _PerTotalbalance As System.Nullable(Of Decimal)
	Private _DirectLoanAdvGross As System.Nullable(Of Decimal)
	Private _PerDirectLoanAdvGross As System.Nullable(Of Decimal)
	Private _CummLnLossProv As System.Nullable(Of Decimal)
	Private _PerCummLnLossProv As System.Nullable(Of Decimal)
	Private _DirectLnAdvNet As System.Nullable(Of Decimal)
	Private _PerDirectLnAdvNet As System.Nullable(Of Decimal)
	Private _AdvUndFinLeaseNet As System.Nullable(Of Decimal)
	Private _PerAdvUndFinLeaseNet As System.Nullable(Of Decimal)
	Private _TotalLoanNet As System.Nullable(Of Decimal)
	Private _PerTotalLoanNet As System.Nullable(Of Decimal)
	Private _IntRecvAccInc As System.Nullable(Of Decimal)
	Private _PerIntRecvAccInc As System.Nullable(Of Decimal)
	Private _OthFacilities As System.Nullable(Of Decimal)
	Private _PerOthFacilities As System.Nullable(Of Decimal)
	Private _PrePayments As System.Nullable(Of Decimal)
	Private _PerPrePayments As System.Nullable(Of Decimal)
	Private _IntPaidAdv As System.Nullable(Of Decimal)
	Private _PerIntPaidAdv As System.Nullable(Of Decimal)
	Private _OthAccRecv As System.Nullable(Of Decimal)
	Private _PerOthAccRecv As System.Nullable(Of Decimal)
	Private _ProvDoubtAcc As System.Nullable(Of Decimal)
	Private _PerProvDoubtAcc As System.Nullable(Of Decimal)
	Private _TotalOthAssets As System.Nullable(Of Decimal)
	Private _PerTotalOthAssets As System.Nullable(Of Decimal)
	Private _RestrictFunds As System.Nullable(Of Decimal)
	Private _PerRestrictFunds As System.Nullable(Of Decimal)
	Private _UndConsSubAssoc As System.Nullable(Of Decimal)
	Private _PerUndConsSubAssoc As System.Nullable(Of Decimal)
	Private _OthLngTrmInvst As System.Nullable(Of Decimal)
	Private _PerOthLngTrmInvst As System.Nullable(Of Decimal)
	Private _TotOthLngTrmAssets As System.Nullable(Of Decimal)
	Private _PerTotOthLngTrmAssets As System.Nullable(Of Decimal)
	Private _FxdAsstOpLease As System.Nullable(Of Decimal)
	Private _PerFxdAsstOpLease As System.Nullable(Of Decimal)
	Private _PPEForOwn As System.Nullable(Of Decimal)
	Private _PerPPEForOwn As System.Nullable(Of Decimal)
	Private _GwillOthIntAsst As System.Nullable(Of Decimal)
	Private _PerGwillOthIntAsst As System.Nullable(Of Decimal)
	Private _TotFxdAsstIntan As System.Nullable(Of Decimal)
	Private _PerTotFxdAsstIntan As System.Nullable(Of Decimal)
	Private _TotalAssets As System.Nullable(Of Decimal)
	Private _PerTotalAssets As System.Nullable(Of Decimal)
	Private _AccDirCrSubAsst As System.Nullable(Of Decimal)
	Private _PerAccDirCrSubAsst As System.Nullable(Of Decimal)
	Private _GrntIndemnitiesAsst As System.Nullable(Of Decimal)
	Private _PerGrntIndemnitiesAsst As System.Nullable(Of Decimal)
	Private _OthContingentAsst As System.Nullable(Of Decimal)
	Private _PerOthContingentAsst As System.Nullable(Of Decimal)
	Private _TotContingentAsst As System.Nullable(Of Decimal)
	Private _PerTotContingentAsst As System.Nullable(Of Decimal)
	Private _TotAsstContingent As System.Nullable(Of Decimal)
	Private _PerTotAsstContingent As System.Nullable(Of Decimal)
	Private _ShareCapital As System.Nullable(Of Decimal)
	Private _PerShareCapital As System.Nullable(Of Decimal)
	Private _SharePremimum As System.Nullable(Of Decimal)
	Private _PerSharePremimum As System.Nullable(Of Decimal)
	Private _StatReserve As System.Nullable(Of Decimal)
	Private _PerStatReserve As System.Nullable(Of Decimal)
	Private _ExDiffReserve As System.Nullable(Of Decimal)
	Private _PerExDiffReserve As System.Nullable(Of Decimal)
	Private _DepForShares As System.Nullable(Of Decimal)
	Private _PerDepForShares As System.Nullable(Of Decimal)
	Private _ReserveForBonus As System.Nullable(Of Decimal)
	Private _PerReserveForBonus As System.Nullable(Of Decimal)
	Private _ReserveForGeneral As System.Nullable(Of Decimal)
	Private _PerReserveForGeneral As System.Nullable(Of Decimal)
	Private _Tier1Capital As System.Nullable(Of Decimal)
	Private _PerTier1Capital As System.Nullable(Of Decimal)
	Private _RevalueSurplus As System.Nullable(Of Decimal)
	Private _PerRevalueSurplus As System.Nullable(Of Decimal)
	Private _RedeemShare As System.Nullable(Of Decimal)
	Private _PerRedeemShare As System.Nullable(Of Decimal)
	Private _OthLngTrmLiab As System.Nullable(Of Decimal)
	Private _PerOthLngTrmLiab As System.Nullable(Of Decimal)
	Private _Tier2Capital As System.Nullable(Of Decimal)
	Private _PerTier2Capital As System.Nullable(Of Decimal)
	Private _DmndCurrAcc As System.Nullable(Of Decimal)
	Private _PerDmndCurrAcc As System.Nullable(Of Decimal)
	Private _SavingAccount As System.Nullable(Of Decimal)
	Private _PerSavingAccount As System.Nullable(Of Decimal)
	Private _Time_ As System.Nullable(Of Decimal)
	Private _PerTime As System.Nullable(Of Decimal)
	Private _InterBankTakings As System.Nullable(Of Decimal)
	Private _PerInterBankTakings As System.Nullable(Of Decimal)
	Private _CustFxBalance As System.Nullable(Of Decimal)
	Private _PerCustFxBalance As System.Nullable(Of Decimal)
	Private _TotDepLiab As System.Nullable(Of Decimal)
	Private _PerTotDepLiab As System.Nullable(Of Decimal)
	Private _AccrRebates As System.Nullable(Of Decimal)
	Private _PerAccrRebates As System.Nullable(Of Decimal)
	Private _UnEarnIntDisc As System.Nullable(Of Decimal)
	Private _PerUnEarnIntDisc As System.Nullable(Of Decimal)
	Private _ProvForContigen As System.Nullable(Of Decimal)
	Private _PerProvForContigen As System.Nullable(Of Decimal)
	Private _TaxPayable As System.Nullable(Of Decimal)
	Private _PerTaxPayable As System.Nullable(Of Decimal)
	Private _DividendPayable As System.Nullable(Of Decimal)
	Private _PerDividendPayable As System.Nullable(Of Decimal)
	Private _OthAccPayable As System.Nullable(Of Decimal)
	Private _PerOthAccPayable As System.Nullable(Of Decimal)
	Private _TotOthLiab As System.Nullable(Of Decimal)
	Private _PerTotOthLiab As System.Nullable(Of Decimal)
	Private _TotCapLiab As System.Nullable(Of Decimal)
	Private _PerTotCapLiab As System.Nullable(Of Decimal)
	Private _AccDirCrSubCont As System.Nullable(Of Decimal)
	Private _PerAccDirCrSubCont As System.Nullable(Of Decimal)
	Private _GrntIndemnitiesCont As System.Nullable(Of Decimal)
	Private _PerGrntIndemnitiesCont As System.Nullable(Of Decimal)
	Private _OthContingents As System.Nullable(Of Decimal)
	Private _PerOthContingents As System.Nullable(Of Decimal)
	Private _TotContLiab As System.Nullable(Of Decimal)
	Private _PerTotContLiab As System.Nullable(Of Decimal)
	Private _TotCapLiabCont As System.Nullable(Of Decimal)
	Private _PerTotCapLiabCont As System.Nullable(Of Decimal)
	Private _Check_ As System.Nullable(Of Decimal)
	Private _PerCheck_ As System.Nullable(Of Decimal)
	Private _INCSTIntIncome As System.Nullable(Of Decimal)
	Private _PerINCSTIntIncome As System.Nullable(Of Decimal)
	Private _INCSTIntExpenses As System.Nullable(Of Decimal)
	Private _PerINCSTIntExpenses As System.Nullable(Of Decimal)
	Private _NetIntMarginB4LL As System.Nullable(Of Decimal)
	Private _PerNetIntMarginB4LL As System.Nullable(Of Decimal)
	Private _LnLossExpRecov As System.Nullable(Of Decimal)
	Private _PerLnLossExpRecov As System.Nullable(Of Decimal)
	Private _NetIntMarginAfterLL As System.Nullable(Of Decimal)
	Private _PerNetIntMarginAfterLL As System.Nullable(Of Decimal)
	Private _INCSTFrgnExchange As System.Nullable(Of Decimal)
	Private _PerINCSTFrgnExchange As System.Nullable(Of Decimal)
	Private _INCSTCommissions As System.Nullable(Of Decimal)
	Private _PerINCSTCommissions As System.Nullable(Of Decimal)
	Private _INCSTFeesOthIncome As System.Nullable(Of Decimal)
	Private _PerINCSTFeesOthIncome As System.Nullable(Of Decimal)
	Private _NetEarnings As System.Nullable(Of Decimal)
	Private _PerNetEarnings As System.Nullable(Of Decimal)
	Private _INCSTStaffCost As System.Nullable(Of Decimal)
	Private _PerINCSTStaffCost As System.Nullable(Of Decimal)
	Private _INCSTDepExpenses As System.Nullable(Of Decimal)
	Private _PerINCSTDepExpenses As System.Nullable(Of Decimal)
	Private _INCSTOthOpExpenses As System.Nullable(Of Decimal)
	Private _PerINCSTOthOpExpenses As System.Nullable(Of Decimal)
	Private _OperExpenses As System.Nullable(Of Decimal)
	Private _PerOperExpenses As System.Nullable(Of Decimal)
	Private _ProfitB4UnusualTax As System.Nullable(Of Decimal)
	Private _PerProfitB4UnusualTax As System.Nullable(Of Decimal)
	Private _INCSTUnusualIncome As System.Nullable(Of Decimal)
	Private _PerINCSTUnusualIncome As System.Nullable(Of Decimal)
	Private _INCSTUnusualExp As System.Nullable(Of Decimal)
	Private _PerINCSTUnusualExp As System.Nullable(Of Decimal)
	Private _ProfitB4TaxAfUsuItem As System.Nullable(Of Decimal)
	Private _PerProfitB4TaxAfUsuItem As System.Nullable(Of Decimal)
	Private _INCSTTaxExpenses As System.Nullable(Of Decimal)
	Private _PerINCSTTaxExpenses As System.Nullable(Of Decimal)
	Private _INCSTProfitAftTax As System.Nullable(Of Decimal)
	Private _PerINCSTProfitAftTax As System.Nullable(Of Decimal)
	Private _INCSTStatResv As System.Nullable(Of Decimal)
	Private _PerINCSTStatResv As System.Nullable(Of Decimal)
	Private _INCSTDebRedReserve As System.Nullable(Of Decimal)
	Private _PerINCSTDebRedReserve As System.Nullable(Of Decimal)
	Private _INCSTPropDividend As System.Nullable(Of Decimal)
	Private _PerINCSTPropDividend As System.Nullable(Of Decimal)
	Private _INCSTScripIssues As System.Nullable(Of Decimal)
	Private _PerINCSTScripIssues As System.Nullable(Of Decimal)
	Private _INCSTBonusIssue As System.Nullable(Of Decimal)
	Private _PerINCSTBonusIssue As System.Nullable(Of Decimal)
	Private _INCSTRetainedProfit As System.Nullable(Of Decimal)
	Private _PerINCSTRetainedProfit As System.Nullable(Of Decimal)
	Private _INCSTRetainedProfitBF As System.Nullable(Of Decimal)
	Private _PerINCSTRetainedProfitBF As System.Nullable(Of Decimal)
	Private _INCSTRetainedProfitCF As System.Nullable(Of Decimal)
	Private _PerINCSTRetainedProfitCF As System.Nullable(Of Decimal)
	Private _INCSTCheck As System.Nullable(Of Decimal)
	Private _PerINCSTCheck As System.Nullable(Of Decimal)
	Private _INCSTGrossEarnings As System.Nullable(Of Decimal)
	Private _PerINCSTGrossEarnings As System.Nullable(Of Decimal)
	Private _PRNetIntMargin As System.Nullable(Of Decimal)
	Private _PerPRNetIntMargin As System.Nullable(Of Decimal)
	Private _PRLLExpByIntInc As System.Nullable(Of Decimal)
	Private _PerPRLLExpByIntInc As System.Nullable(Of Decimal)
	Private _PROpExpByNetEarnings As System.Nullable(Of Decimal)
	Private _PerPROpExpByNetEarnings As System.Nullable(Of Decimal)
	Private _PRReturnOnAssets As System.Nullable(Of Decimal)
	Private _PerPRReturnOnAssets As System.Nullable(Of Decimal)
	Private _PRReturnOnEquity As System.Nullable(Of Decimal)
	Private _PerPRReturnOnEquity As System.Nullable(Of Decimal)
	Private _PRNetIntIncByTotLnNet As System.Nullable(Of Decimal)
	Private _PerPRNetIntIncByTotLnNet As System.Nullable(Of Decimal)
	Private _PRBreakEvenYield As System.Nullable(Of Decimal)
	Private _PerPRBreakEvenYield As System.Nullable(Of Decimal)
	Private _PRGrossEarnAsstYield As System.Nullable(Of Decimal)
	Private _PerPRGrossEarnAsstYield As System.Nullable(Of Decimal)
	Private _PROthIncByAdjOpInc As System.Nullable(Of Decimal)
	Private _PerPROthIncByAdjOpInc As System.Nullable(Of Decimal)
	Private _PRIntExpByTotLnNet As System.Nullable(Of Decimal)
	Private _PerPRIntExpByTotLnNet As System.Nullable(Of Decimal)
	Private _LRTotLnByTotAsstCont As System.Nullable(Of Decimal)
	Private _PerLRTotLnByTotAsstCont As System.Nullable(Of Decimal)
	Private _LRTotLnByTotDepLiab As System.Nullable(Of Decimal)
	Private _PerLRTotLnByTotDepLiab As System.Nullable(Of Decimal)
	Private _LRBalByTotDepLiab As System.Nullable(Of Decimal)
	Private _PerLRBalByTotDepLiab As System.Nullable(Of Decimal)
	Private _LRDmndDepByTotDep As System.Nullable(Of Decimal)
	Private _PerLRDmndDepByTotDep As System.Nullable(Of Decimal)
	Private _LRSavDepByTotDep As System.Nullable(Of Decimal)
	Private _PerLRSavDepByTotDep As System.Nullable(Of Decimal)
	Private _LRTimeDepByTotDep As System.Nullable(Of Decimal)
	Private _PerLRTimeDepByTotDep As System.Nullable(Of Decimal)
	Private _LRFrgnBBalByTotDep As System.Nullable(Of Decimal)
	Private _PerLRFrgnBBalByTotDep As System.Nullable(Of Decimal)
	Private _LRCustFxdBalByTotDep As System.Nullable(Of Decimal)
	Private _PerLRCustFxdBalByTotDep As System.Nullable(Of Decimal)
	Private _LRLiquidRatio As System.Nullable(Of Decimal)
	Private _PerLRLiquidRatio As System.Nullable(Of Decimal)
	Private _LRFundingRatio As System.Nullable(Of Decimal)
	Private _PerLRFundingRatio As System.Nullable(Of Decimal)
	Private _LRLrgLiabDependence As System.Nullable(Of Decimal)
	Private _PerLRLrgLiabDependence As System.Nullable(Of Decimal)
	Private _MPDLUnd1Month As System.Nullable(Of Decimal)
	Private _PerMPDLUnd1Month As System.Nullable(Of Decimal)
	Private _MPDL1To3Months As System.Nullable(Of Decimal)
	Private _PerMPDL1To3Months As System.Nullable(Of Decimal)
	Private _MPDL3To6Months As System.Nullable(Of Decimal)
	Private _PerMPDL3To6Months As System.Nullable(Of Decimal)
	Private _MPDL6To12Months As System.Nullable(Of Decimal)
	Private _PerMPDL6To12Months As System.Nullable(Of Decimal)
	Private _MPDLOvr12Months As System.Nullable(Of Decimal)
	Private _PerMPDLOvr12Months As System.Nullable(Of Decimal)
	Private _TotalLiabilities As System.Nullable(Of Decimal)
	Private _PerTotalLiabilities As System.Nullable(Of Decimal)
	Private _MPLAUnd1Month As System.Nullable(Of Decimal)
	Private _PerMPLAUnd1Month As System.Nullable(Of Decimal)
	Private _MPLA1To3Months As System.Nullable(Of Decimal)
	Private _PerMPLA1To3Months As System.Nullable(Of Decimal)
	Private _MPLA3To6Months As System.Nullable(Of Decimal)
	Private _PerMPLA3To6Months As System.Nullable(Of Decimal)
	Private _MPLA6To12Months As System.Nullable(Of Decimal)
	Private _PerMPLA6To12Months As System.Nullable(Of Decimal)
	Private _MPLA1To3Years As System.Nullable(Of Decimal)
	Private _PerMPLA1To3Years As System.Nullable(Of Decimal)
	Private _MPLAOvr3Years As System.Nullable(Of Decimal)
	Private _PerMPLAOvr3Years As System.Nullable(Of Decimal)
	Private _TotLoanAdvances As System.Nullable(Of Decimal)
	Private _PerTotLoanAdvances As System.Nullable(Of Decimal)
	Private _CCIUnd1Month As System.Nullable(Of Decimal)
	Private _PerCCIUnd1Month As System.Nullable(Of Decimal)
	Private _CCI1To3Months As System.Nullable(Of Decimal)
	Private _PerCCI1To3Months As System.Nullable(Of Decimal)
	Private _CCI3To6Months As System.Nullable(Of Decimal)
	Private _PerCCI3To6Months As System.Nullable(Of Decimal)
	Private _CCI6To12Months As System.Nullable(Of Decimal)
	Private _PerCCI6To12Months As System.Nullable(Of Decimal)
	Private _CCIOvr12Months As System.Nullable(Of Decimal)
	Private _PerCCIOvr12Months As System.Nullable(Of Decimal)
	Private _MCCIUnd1Month As System.Nullable(Of Decimal)
	Private _PerMCCIUnd1Month As System.Nullable(Of Decimal)
	Private _MCCI1To3Months As System.Nullable(Of Decimal)
	Private _PerMCCI1To3Months As System.Nullable(Of Decimal)
	Private _MCCI3To6Months As System.Nullable(Of Decimal)
	Private _PerMCCI3To6Months As System.Nullable(Of Decimal)
	Private _MCCI6To12Months As System.Nullable(Of Decimal)
	Private _PerMCCI6To12Months As System.Nullable(Of Decimal)
	Private _MCCIOvr12Months As System.Nullable(Of Decimal)
	Private _PerMCCIOvr12Months As System.Nullable(Of Decimal)
	Private _PerformingLoans As System.Nullable(Of Decimal)
	Private _PerPerformingLoans As System.Nullable(Of Decimal)
	Private _NPLSubStdLoans As System.Nullable(Of Decimal)
	Private _PerNPLSubStdLoans As System.Nullable(Of Decimal)
	Private _NPLDoubtLoans As System.Nullable(Of Decimal)
	Private _PerNPLDoubtLoans As System.Nullable(Of Decimal)
	Private _NPLLostLoans As System.Nullable(Of Decimal)
	Private _PerNPLLostLoans As System.Nullable(Of Decimal)
	Private _TotNonPerfLoans As System.Nullable(Of Decimal)
	Private _PerTotNonPerfLoans As System.Nullable(Of Decimal)
	Private _TotalLoans As System.Nullable(Of Decimal)
	Private _PerTotalLoans As System.Nullable(Of Decimal)
	Private _NPLByTotLnGross As System.Nullable(Of Decimal)
	Private _PerNPLByTotLnGross As System.Nullable(Of Decimal)
	Private _LLPByTotLnGross As System.Nullable(Of Decimal)
	Private _PerLLPByTotLnGross As System.Nullable(Of Decimal)
	Private _LLPByNPL As System.Nullable(Of Decimal)
	Private _PerLLPByNPL As System.Nullable(Of Decimal)
	Private _NPLByCapReserve As System.Nullable(Of Decimal)
	Private _PerNPLByCapReserve As System.Nullable(Of Decimal)
	Private _LoanYield As System.Nullable(Of Decimal)
	Private _PerLoanYield As System.Nullable(Of Decimal)
	Private _LoanLossChargeOff As System.Nullable(Of Decimal)
	Private _PerLoanLossChargeOff As System.Nullable(Of Decimal)
	Private _CARTier1Capital As System.Nullable(Of Decimal)
	Private _PerCARTier1Capital As System.Nullable(Of Decimal)
	Private _CARTier2Capital As System.Nullable(Of Decimal)
	Private _PerCARTier2Capital As System.Nullable(Of Decimal)
	Private _CARAdjCapital As System.Nullable(Of Decimal)
	Private _PerCARAdjCapital As System.Nullable(Of Decimal)
	Private _CARRiskWeightAsst As System.Nullable(Of Decimal)
	Private _PerCARRiskWeightAsst As System.Nullable(Of Decimal)
	Private _CARAdjCptlByRisWAsst As System.Nullable(Of Decimal)
	Private _PerCARAdjCptlByRisWAsst As System.Nullable(Of Decimal)
	Private _CARAdjCptlRatio As System.Nullable(Of Decimal)
	Private _PerCARAdjCptlRatio As System.Nullable(Of Decimal)
	Private _CARTotFxdAsstByCptl As System.Nullable(Of Decimal)
	Private _PerCARTotFxdAsstByCptl As System.Nullable(Of Decimal)
	Private _CARTCptlFormRatio As System.Nullable(Of Decimal)
	Private _PerCARTCptlFormRatio As System.Nullable(Of Decimal)
	Private _CARTDividPayout As System.Nullable(Of Decimal)
	Private _PerCARTDividPayout As System.Nullable(Of Decimal)
	Private _EBFundBased As System.Nullable(Of Decimal)
	Private _PerEBFundBased As System.Nullable(Of Decimal)
	Private _EBForeignExchange As System.Nullable(Of Decimal)
	Private _PerEBForeignExchange As System.Nullable(Of Decimal)
	Private _EBCommisions As System.Nullable(Of Decimal)
	Private _PerEBCommisions As System.Nullable(Of Decimal)
	Private _EBFeesOther As System.Nullable(Of Decimal)
	Private _PerEBFeesOther As System.Nullable(Of Decimal)
	Private _SIAvgEmployees As System.Nullable(Of Decimal)
	Private _PerSIAvgEmployees As System.Nullable(Of Decimal)
	Private _SIAvgStaffCTC As System.Nullable(Of Decimal)
	Private _PerSIAvgStaffCTC As System.Nullable(Of Decimal)
	Private _SINetEarnings As System.Nullable(Of Decimal)
	Private _PerSINetEarnings As System.Nullable(Of Decimal)
	Private _SICTCByNetEarnings As System.Nullable(Of Decimal)
	Private _PerSICTCByNetEarnings As System.Nullable(Of Decimal)
	Private _SICTCByOpExpenses As System.Nullable(Of Decimal)
	Private _PerSICTCByOpExpenses As System.Nullable(Of Decimal)
	Private _IRCAAdjCptWeiAsst As System.Nullable(Of Decimal)
	Private _PerIRCAAdjCptWeiAsst As System.Nullable(Of Decimal)
	Private _IRCATier1Cpt As System.Nullable(Of Decimal)
	Private _PerIRCATier1Cpt As System.Nullable(Of Decimal)
	Private _IRANPLByLoans As System.Nullable(Of Decimal)
	Private _PerIRANPLByLoans As System.Nullable(Of Decimal)
	Private _IRALLProvByLn As System.Nullable(Of Decimal)
	Private _PerIRALLProvByLn As System.Nullable(Of Decimal)
	Private _IRLLProvByNPLn As System.Nullable(Of Decimal)
	Private _PerIRLLProvByNPLn As System.Nullable(Of Decimal)
	Private _IRLLAByTotDep As System.Nullable(Of Decimal)
	Private _PerIRLLAByTotDep As System.Nullable(Of Decimal)
	Private _IRLTotLnBy As System.Nullable(Of Decimal)
	Private _PerIRLTotLnBy As System.Nullable(Of Decimal)
	Private _IRLDDByTotDep As System.Nullable(Of Decimal)
	Private _PerIRLDDByTotDep As System.Nullable(Of Decimal)
	Private _IRLSaveDep As System.Nullable(Of Decimal)
	Private _PerIRLSaveDep As System.Nullable(Of Decimal)
	Private _IRLTimeDep As System.Nullable(Of Decimal)
	Private _PerIRLTimeDep As System.Nullable(Of Decimal)
	Private _IRLPubSecDep As System.Nullable(Of Decimal)
	Private _PerIRLPubSecDep As System.Nullable(Of Decimal)
	Private _IRLCBNLR As System.Nullable(Of Decimal)
	Private _PerIRLCBNLR As System.Nullable(Of Decimal)
	Private _IRLCBNCRes As System.Nullable(Of Decimal)
	Private _PerIRLCBNCRes As System.Nullable(Of Decimal)
	Private _IREPROE As System.Nullable(Of Decimal)
	Private _PerIREPROE As System.Nullable(Of Decimal)
	Private _IREPROA As System.Nullable(Of Decimal)
	Private _PerIREPROA As System.Nullable(Of Decimal)
	Private _IREPNIM As System.Nullable(Of Decimal)
	Private _PerIREPNIM As System.Nullable(Of Decimal)
	Private _IREPOpExp As System.Nullable(Of Decimal)
	Private _PerIREPOpExp As System.Nullable(Of Decimal)
	Private _IREPGrossEarn As System.Nullable(Of Decimal)
	Private _PerIREPGrossEarn As System.Nullable(Of Decimal)
	Private _IREPStaffCTC As System.Nullable(Of Decimal)
	Private _PerIREPStaffCTC As System.Nullable(Of Decimal)
	Private _IREPEarnPerShare As System.Nullable(Of Decimal)
	Private _PerIREPEarnPerShare As System.Nullable(Of Decimal)
	Private _BRCaptAdeq As System.Nullable(Of Decimal)
	Private _PerBRCaptAdeq As System.Nullable(Of Decimal)
	Private _BRAsstQuty As System.Nullable(Of Decimal)
	Private _PerBRAsstQuty As System.Nullable(Of Decimal)
	Private _BRLiquidity As System.Nullable(Of Decimal)
	Private _PerBRLiquidity As System.Nullable(Of Decimal)
	Private _BRProfitability As System.Nullable(Of Decimal)
	Private _PerBRProfitability As System.Nullable(Of Decimal)
	Private _BRContLiab As System.Nullable(Of Decimal)
	Private _PerBRContLiab As System.Nullable(Of Decimal)
	Private _BRQuantScore As System.Nullable(Of Decimal)
	Private _PerBRQuantScore As System.Nullable(Of Decimal)
	Private _BRMngQuality As System.Nullable(Of Decimal)
	Private _PerBRMngQuality As System.Nullable(Of Decimal)
	Private _BRPubConf As System.Nullable(Of Decimal)
	Private _PerBRPubConf As System.Nullable(Of Decimal)
	Private _BRMrktDom As System.Nullable(Of Decimal)
	Private _PerBRMrktDom As System.Nullable(Of Decimal)
	Private _BRQltyOfFin As System.Nullable(Of Decimal)
	Private _PerBRQltyOfFin As System.Nullable(Of Decimal)
	Private _BRExRating As System.Nullable(Of Decimal)
	Private _PerBRExRating As System.Nullable(Of Decimal)
	Private _BRStPrBeh As System.Nullable(Of Decimal)
	Private _PerBRStPrBeh As System.Nullable(Of Decimal)
	Private _BRQltyScore As System.Nullable(Of Decimal)
	Private _PerBRQltyScore As System.Nullable(Of Decimal)
	Private _BRRating As System.Nullable(Of Decimal)
	Private _PerBRRating As System.Nullable(Of Decimal)
	Private _CreatedBy As System.Nullable(Of Integer)
	Private _CreatedOn As System.Nullable(Of Date)
	Private _LastModifiedBy As System.Nullable(Of Integer)
	Private _LastModifiedOn As System.Nullable(Of Date)

#End Region  ' Model Properties

#Region "Model Methods"
	
	Public Sub New()
	
	End Sub
	
	Public Sub New(ByVal ssanalysisid As System.Nullable(Of Integer), ByVal bankid As System.Nullable(Of Integer), ByVal analysisdate As System.Nullable(Of Date), ByVal cashequivalent As System.Nullable(Of Decimal), ByVal percashequivalent As System.Nullable(Of Decimal), ByVal bills As System.Nullable(Of Decimal), ByVal perbills As System.Nullable(Of Decimal), ByVal quotedinvestments As System.Nullable(Of Decimal), ByVal perquotedinvestments As System.Nullable(Of Decimal), ByVal liquidassets As System.Nullable(Of Decimal), ByVal perliquidassets As System.Nullable(Of Decimal), ByVal balnigerianbank As System.Nullable(Of Decimal), ByVal perbalnigerianbank As System.Nullable(Of Decimal), ByVal baloutnigerianbank As System.Nullable(Of Decimal), ByVal perbaloutnigerianbank As System.Nullable(Of Decimal), ByVal balotherfls As System.Nullable(Of Decimal), ByVal perbalotherfls As System.Nullable(Of Decimal), ByVal provnonpref As System.Nullable(Of Decimal), ByVal perprovnonpref As System.Nullable(Of Decimal), ByVal totalbalance As System.Nullable(Of Decimal), ByVal pertotalbalance As System.Nullable(Of Decimal), ByVal directloanadvgross As System.Nullable(Of Decimal), ByVal perdirectloanadvgross As System.Nullable(Of Decimal), ByVal cummlnlossprov As System.Nullable(Of Decimal), ByVal percummlnlossprov As System.Nullable(Of Decimal), ByVal directlnadvnet As System.Nullable(Of Decimal), ByVal perdirectlnadvnet As System.Nullable(Of Decimal), ByVal advundfinleasenet As System.Nullable(Of Decimal), ByVal peradvundfinleasenet As System.Nullable(Of Decimal), ByVal totalloannet As System.Nullable(Of Decimal), ByVal pertotalloannet As System.Nullable(Of Decimal), ByVal intrecvaccinc As System.Nullable(Of Decimal), ByVal perintrecvaccinc As System.Nullable(Of Decimal), ByVal othfacilities As System.Nullable(Of Decimal), ByVal perothfacilities As System.Nullable(Of Decimal), ByVal prepayments As System.Nullable(Of Decimal), ByVal perprepayments As System.Nullable(Of Decimal), ByVal intpaidadv As System.Nullable(Of Decimal), ByVal perintpaidadv As System.Nullable(Of Decimal), ByVal othaccrecv As System.Nullable(Of Decimal), ByVal perothaccrecv As System.Nullable(Of Decimal), ByVal provdoubtacc As System.Nullable(Of Decimal), ByVal perprovdoubtacc As System.Nullable(Of Decimal), ByVal totalothassets As System.Nullable(Of Decimal), ByVal pertotalothassets As System.Nullable(Of Decimal), ByVal restrictfunds As System.Nullable(Of Decimal), ByVal perrestrictfunds As System.Nullable(Of Decimal), ByVal undconssubassoc As System.Nullable(Of Decimal), ByVal perundconssubassoc As System.Nullable(Of Decimal), ByVal othlngtrminvst As System.Nullable(Of Decimal), ByVal perothlngtrminvst As System.Nullable(Of Decimal), ByVal totothlngtrmassets As System.Nullable(Of Decimal), ByVal pertotothlngtrmassets As System.Nullable(Of Decimal), ByVal fxdasstoplease As System.Nullable(Of Decimal), ByVal perfxdasstoplease As System.Nullable(Of Decimal), ByVal ppeforown As System.Nullable(Of Decimal), ByVal perppeforown As System.Nullable(Of Decimal), ByVal gwillothintasst As System.Nullable(Of Decimal), ByVal pergwillothintasst As System.Nullable(Of Decimal), ByVal totfxdasstintan As System.Nullable(Of Decimal), ByVal pertotfxdasstintan As System.Nullable(Of Decimal), ByVal totalassets As System.Nullable(Of Decimal), ByVal pertotalassets As System.Nullable(Of Decimal), ByVal accdircrsubasst As System.Nullable(Of Decimal), ByVal peraccdircrsubasst As System.Nullable(Of Decimal), ByVal grntindemnitiesasst As System.Nullable(Of Decimal), ByVal pergrntindemnitiesasst As System.Nullable(Of Decimal), ByVal othcontingentasst As System.Nullable(Of Decimal), ByVal perothcontingentasst As System.Nullable(Of Decimal), ByVal totcontingentasst As System.Nullable(Of Decimal), ByVal pertotcontingentasst As System.Nullable(Of Decimal), ByVal totasstcontingent As System.Nullable(Of Decimal), ByVal pertotasstcontingent As System.Nullable(Of Decimal), ByVal sharecapital As System.Nullable(Of Decimal), ByVal persharecapital As System.Nullable(Of Decimal), ByVal sharepremimum As System.Nullable(Of Decimal), ByVal persharepremimum As System.Nullable(Of Decimal), ByVal statreserve As System.Nullable(Of Decimal), ByVal perstatreserve As System.Nullable(Of Decimal), ByVal exdiffreserve As System.Nullable(Of Decimal), ByVal perexdiffreserve As System.Nullable(Of Decimal), ByVal depforshares As System.Nullable(Of Decimal), ByVal perdepforshares As System.Nullable(Of Decimal), ByVal reserveforbonus As System.Nullable(Of Decimal), ByVal perreserveforbonus As System.Nullable(Of Decimal), ByVal reserveforgeneral As System.Nullable(Of Decimal), ByVal perreserveforgeneral As System.Nullable(Of Decimal), ByVal tier1capital As System.Nullable(Of Decimal), ByVal pertier1capital As System.Nullable(Of Decimal), ByVal revaluesurplus As System.Nullable(Of Decimal), ByVal perrevaluesurplus As System.Nullable(Of Decimal), ByVal redeemshare As System.Nullable(Of Decimal), ByVal perredeemshare As System.Nullable(Of Decimal), ByVal othlngtrmliab As System.Nullable(Of Decimal), ByVal perothlngtrmliab As System.Nullable(Of Decimal), ByVal tier2capital As System.Nullable(Of Decimal), ByVal pertier2capital As System.Nullable(Of Decimal), ByVal dmndcurracc As System.Nullable(Of Decimal), ByVal perdmndcurracc As System.Nullable(Of Decimal), ByVal savingaccount As System.Nullable(Of Decimal), ByVal persavingaccount As System.Nullable(Of Decimal), ByVal time_ As System.Nullable(Of Decimal), ByVal pertime As System.Nullable(Of Decimal), ByVal interbanktakings As System.Nullable(Of Decimal), ByVal perinterbanktakings As System.Nullable(Of Decimal), ByVal custfxbalance As System.Nullable(Of Decimal), ByVal percustfxbalance As System.Nullable(Of Decimal), ByVal totdepliab As System.Nullable(Of Decimal), ByVal pertotdepliab As System.Nullable(Of Decimal), ByVal accrrebates As System.Nullable(Of Decimal), ByVal peraccrrebates As System.Nullable(Of Decimal), ByVal unearnintdisc As System.Nullable(Of Decimal), ByVal perunearnintdisc As System.Nullable(Of Decimal), ByVal provforcontigen As System.Nullable(Of Decimal), ByVal perprovforcontigen As System.Nullable(Of Decimal), ByVal taxpayable As System.Nullable(Of Decimal), ByVal pertaxpayable As System.Nullable(Of Decimal), ByVal dividendpayable As System.Nullable(Of Decimal), ByVal perdividendpayable As System.Nullable(Of Decimal), ByVal othaccpayable As System.Nullable(Of Decimal), ByVal perothaccpayable As System.Nullable(Of Decimal), ByVal totothliab As System.Nullable(Of Decimal), ByVal pertotothliab As System.Nullable(Of Decimal), ByVal totcapliab As System.Nullable(Of Decimal), ByVal pertotcapliab As System.Nullable(Of Decimal), ByVal accdircrsubcont As System.Nullable(Of Decimal), ByVal peraccdircrsubcont As System.Nullable(Of Decimal), ByVal grntindemnitiescont As System.Nullable(Of Decimal), ByVal pergrntindemnitiescont As System.Nullable(Of Decimal), ByVal othcontingents As System.Nullable(Of Decimal), ByVal perothcontingents As System.Nullable(Of Decimal), ByVal totcontliab As System.Nullable(Of Decimal), ByVal pertotcontliab As System.Nullable(Of Decimal), ByVal totcapliabcont As System.Nullable(Of Decimal), ByVal pertotcapliabcont As System.Nullable(Of Decimal), ByVal check_ As System.Nullable(Of Decimal), ByVal percheck_ As System.Nullable(Of Decimal), ByVal incstintincome As System.Nullable(Of Decimal), ByVal perincstintincome As System.Nullable(Of Decimal), ByVal incstintexpenses As System.Nullable(Of Decimal), ByVal perincstintexpenses As System.Nullable(Of Decimal), ByVal netintmarginb4ll As System.Nullable(Of Decimal), ByVal pernetintmarginb4ll As System.Nullable(Of Decimal), ByVal lnlossexprecov As System.Nullable(Of Decimal), ByVal perlnlossexprecov As System.Nullable(Of Decimal), ByVal netintmarginafterll As System.Nullable(Of Decimal), ByVal pernetintmarginafterll As System.Nullable(Of Decimal), ByVal incstfrgnexchange As System.Nullable(Of Decimal), ByVal perincstfrgnexchange As System.Nullable(Of Decimal), ByVal incstcommissions As System.Nullable(Of Decimal), ByVal perincstcommissions As System.Nullable(Of Decimal), ByVal incstfeesothincome As System.Nullable(Of Decimal), ByVal perincstfeesothincome As System.Nullable(Of Decimal), ByVal netearnings As System.Nullable(Of Decimal), ByVal pernetearnings As System.Nullable(Of Decimal), ByVal incststaffcost As System.Nullable(Of Decimal), ByVal perincststaffcost As System.Nullable(Of Decimal), ByVal incstdepexpenses As System.Nullable(Of Decimal), ByVal perincstdepexpenses As System.Nullable(Of Decimal), ByVal incstothopexpenses As System.Nullable(Of Decimal), ByVal perincstothopexpenses As System.Nullable(Of Decimal), ByVal operexpenses As System.Nullable(Of Decimal), ByVal peroperexpenses As System.Nullable(Of Decimal), ByVal profitb4unusualtax As System.Nullable(Of Decimal), ByVal perprofitb4unusualtax As System.Nullable(Of Decimal), ByVal incstunusualincome As System.Nullable(Of Decimal), ByVal perincstunusualincome As System.Nullable(Of Decimal), ByVal incstunusualexp As System.Nullable(Of Decimal), ByVal perincstunusualexp As System.Nullable(Of Decimal), ByVal profitb4taxafusuitem As System.Nullable(Of Decimal), ByVal perprofitb4taxafusuitem As System.Nullable(Of Decimal), ByVal incsttaxexpenses As System.Nullable(Of Decimal), ByVal perincsttaxexpenses As System.Nullable(Of Decimal), ByVal incstprofitafttax As System.Nullable(Of Decimal), ByVal perincstprofitafttax As System.Nullable(Of Decimal), ByVal incststatresv As System.Nullable(Of Decimal), ByVal perincststatresv As System.Nullable(Of Decimal), ByVal incstdebredreserve As System.Nullable(Of Decimal), ByVal perincstdebredreserve As System.Nullable(Of Decimal), ByVal incstpropdividend As System.Nullable(Of Decimal), ByVal perincstpropdividend As System.Nullable(Of Decimal), ByVal incstscripissues As System.Nullable(Of Decimal), ByVal perincstscripissues As System.Nullable(Of Decimal), ByVal incstbonusissue As System.Nullable(Of Decimal), ByVal perincstbonusissue As System.Nullable(Of Decimal), ByVal incstretainedprofit As System.Nullable(Of Decimal), ByVal perincstretainedprofit As System.Nullable(Of Decimal), ByVal incstretainedprofitbf As System.Nullable(Of Decimal), ByVal perincstretainedprofitbf As System.Nullable(Of Decimal), ByVal incstretainedprofitcf As System.Nullable(Of Decimal), ByVal perincstretainedprofitcf As System.Nullable(Of Decimal), ByVal incstcheck As System.Nullable(Of Decimal), ByVal perincstcheck As System.Nullable(Of Decimal), ByVal incstgrossearnings As System.Nullable(Of Decimal), ByVal perincstgrossearnings As System.Nullable(Of Decimal), ByVal prnetintmargin As System.Nullable(Of Decimal), ByVal perprnetintmargin As System.Nullable(Of Decimal), ByVal prllexpbyintinc As System.Nullable(Of Decimal), ByVal perprllexpbyintinc As System.Nullable(Of Decimal), ByVal propexpbynetearnings As System.Nullable(Of Decimal), ByVal perpropexpbynetearnings As System.Nullable(Of Decimal), ByVal prreturnonassets As System.Nullable(Of Decimal), ByVal perprreturnonassets As System.Nullable(Of Decimal), ByVal prreturnonequity As System.Nullable(Of Decimal), ByVal perprreturnonequity As System.Nullable(Of Decimal), ByVal prnetintincbytotlnnet As System.Nullable(Of Decimal), ByVal perprnetintincbytotlnnet As System.Nullable(Of Decimal), ByVal prbreakevenyield As System.Nullable(Of Decimal), ByVal perprbreakevenyield As System.Nullable(Of Decimal), ByVal prgrossearnasstyield As System.Nullable(Of Decimal), ByVal perprgrossearnasstyield As System.Nullable(Of Decimal), ByVal prothincbyadjopinc As System.Nullable(Of Decimal), ByVal perprothincbyadjopinc As System.Nullable(Of Decimal), ByVal printexpbytotlnnet As System.Nullable(Of Decimal), ByVal perprintexpbytotlnnet As System.Nullable(Of Decimal), ByVal lrtotlnbytotasstcont As System.Nullable(Of Decimal), ByVal perlrtotlnbytotasstcont As System.Nullable(Of Decimal), ByVal lrtotlnbytotdepliab As System.Nullable(Of Decimal), ByVal perlrtotlnbytotdepliab As System.Nullable(Of Decimal), ByVal lrbalbytotdepliab As System.Nullable(Of Decimal), ByVal perlrbalbytotdepliab As System.Nullable(Of Decimal), ByVal lrdmnddepbytotdep As System.Nullable(Of Decimal), ByVal perlrdmnddepbytotdep As System.Nullable(Of Decimal), ByVal lrsavdepbytotdep As System.Nullable(Of Decimal), ByVal perlrsavdepbytotdep As System.Nullable(Of Decimal), ByVal lrtimedepbytotdep As System.Nullable(Of Decimal), ByVal perlrtimedepbytotdep As System.Nullable(Of Decimal), ByVal lrfrgnbbalbytotdep As System.Nullable(Of Decimal), ByVal perlrfrgnbbalbytotdep As System.Nullable(Of Decimal), ByVal lrcustfxdbalbytotdep As System.Nullable(Of Decimal), ByVal perlrcustfxdbalbytotdep As System.Nullable(Of Decimal), ByVal lrliquidratio As System.Nullable(Of Decimal), ByVal perlrliquidratio As System.Nullable(Of Decimal), ByVal lrfundingratio As System.Nullable(Of Decimal), ByVal perlrfundingratio As System.Nullable(Of Decimal), ByVal lrlrgliabdependence As System.Nullable(Of Decimal), ByVal perlrlrgliabdependence As System.Nullable(Of Decimal), ByVal mpdlund1month As System.Nullable(Of Decimal), ByVal permpdlund1month As System.Nullable(Of Decimal), ByVal mpdl1to3months As System.Nullable(Of Decimal), ByVal permpdl1to3months As System.Nullable(Of Decimal), ByVal mpdl3to6months As System.Nullable(Of Decimal), ByVal permpdl3to6months As System.Nullable(Of Decimal), ByVal mpdl6to12months As System.Nullable(Of Decimal), ByVal permpdl6to12months As System.Nullable(Of Decimal), ByVal mpdlovr12months As System.Nullable(Of Decimal), ByVal permpdlovr12months As System.Nullable(Of Decimal), ByVal totalliabilities As System.Nullable(Of Decimal), ByVal pertotalliabilities As System.Nullable(Of Decimal), ByVal mplaund1month As System.Nullable(Of Decimal), ByVal permplaund1month As System.Nullable(Of Decimal), ByVal mpla1to3months As System.Nullable(Of Decimal), ByVal permpla1to3months As System.Nullable(Of Decimal), ByVal mpla3to6months As System.Nullable(Of Decimal), ByVal permpla3to6months As System.Nullable(Of Decimal), ByVal mpla6to12months As System.Nullable(Of Decimal), ByVal permpla6to12months As System.Nullable(Of Decimal), ByVal mpla1to3years As System.Nullable(Of Decimal), ByVal permpla1to3years As System.Nullable(Of Decimal), ByVal mplaovr3years As System.Nullable(Of Decimal), ByVal permplaovr3years As System.Nullable(Of Decimal), ByVal totloanadvances As System.Nullable(Of Decimal), ByVal pertotloanadvances As System.Nullable(Of Decimal), ByVal cciund1month As System.Nullable(Of Decimal), ByVal percciund1month As System.Nullable(Of Decimal), ByVal cci1to3months As System.Nullable(Of Decimal), ByVal percci1to3months As System.Nullable(Of Decimal), ByVal cci3to6months As System.Nullable(Of Decimal), ByVal percci3to6months As System.Nullable(Of Decimal), ByVal cci6to12months As System.Nullable(Of Decimal), ByVal percci6to12months As System.Nullable(Of Decimal), ByVal cciovr12months As System.Nullable(Of Decimal), ByVal percciovr12months As System.Nullable(Of Decimal), ByVal mcciund1month As System.Nullable(Of Decimal), ByVal permcciund1month As System.Nullable(Of Decimal), ByVal mcci1to3months As System.Nullable(Of Decimal), ByVal permcci1to3months As System.Nullable(Of Decimal), ByVal mcci3to6months As System.Nullable(Of Decimal), ByVal permcci3to6months As System.Nullable(Of Decimal), ByVal mcci6to12months As System.Nullable(Of Decimal), ByVal permcci6to12months As System.Nullable(Of Decimal), ByVal mcciovr12months As System.Nullable(Of Decimal), ByVal permcciovr12months As System.Nullable(Of Decimal), ByVal performingloans As System.Nullable(Of Decimal), ByVal perperformingloans As System.Nullable(Of Decimal), ByVal nplsubstdloans As System.Nullable(Of Decimal), ByVal pernplsubstdloans As System.Nullable(Of Decimal), ByVal npldoubtloans As System.Nullable(Of Decimal), ByVal pernpldoubtloans As System.Nullable(Of Decimal), ByVal npllostloans As System.Nullable(Of Decimal), ByVal pernpllostloans As System.Nullable(Of Decimal), ByVal totnonperfloans As System.Nullable(Of Decimal), ByVal pertotnonperfloans As System.Nullable(Of Decimal), ByVal totalloans As System.Nullable(Of Decimal), ByVal pertotalloans As System.Nullable(Of Decimal), ByVal nplbytotlngross As System.Nullable(Of Decimal), ByVal pernplbytotlngross As System.Nullable(Of Decimal), ByVal llpbytotlngross As System.Nullable(Of Decimal), ByVal perllpbytotlngross As System.Nullable(Of Decimal), ByVal llpbynpl As System.Nullable(Of Decimal), ByVal perllpbynpl As System.Nullable(Of Decimal), ByVal nplbycapreserve As System.Nullable(Of Decimal), ByVal pernplbycapreserve As System.Nullable(Of Decimal), ByVal loanyield As System.Nullable(Of Decimal), ByVal perloanyield As System.Nullable(Of Decimal), ByVal loanlosschargeoff As System.Nullable(Of Decimal), ByVal perloanlosschargeoff As System.Nullable(Of Decimal), ByVal cartier1capital As System.Nullable(Of Decimal), ByVal percartier1capital As System.Nullable(Of Decimal), ByVal cartier2capital As System.Nullable(Of Decimal), ByVal percartier2capital As System.Nullable(Of Decimal), ByVal caradjcapital As System.Nullable(Of Decimal), ByVal percaradjcapital As System.Nullable(Of Decimal), ByVal carriskweightasst As System.Nullable(Of Decimal), ByVal percarriskweightasst As System.Nullable(Of Decimal), ByVal caradjcptlbyriswasst As System.Nullable(Of Decimal), ByVal percaradjcptlbyriswasst As System.Nullable(Of Decimal), ByVal caradjcptlratio As System.Nullable(Of Decimal), ByVal percaradjcptlratio As System.Nullable(Of Decimal), ByVal cartotfxdasstbycptl As System.Nullable(Of Decimal), ByVal percartotfxdasstbycptl As System.Nullable(Of Decimal), ByVal cartcptlformratio As System.Nullable(Of Decimal), ByVal percartcptlformratio As System.Nullable(Of Decimal), ByVal cartdividpayout As System.Nullable(Of Decimal), ByVal percartdividpayout As System.Nullable(Of Decimal), ByVal ebfundbased As System.Nullable(Of Decimal), ByVal perebfundbased As System.Nullable(Of Decimal), ByVal ebforeignexchange As System.Nullable(Of Decimal), ByVal perebforeignexchange As System.Nullable(Of Decimal), ByVal ebcommisions As System.Nullable(Of Decimal), ByVal perebcommisions As System.Nullable(Of Decimal), ByVal ebfeesother As System.Nullable(Of Decimal), ByVal perebfeesother As System.Nullable(Of Decimal), ByVal siavgemployees As System.Nullable(Of Decimal), ByVal persiavgemployees As System.Nullable(Of Decimal), ByVal siavgstaffctc As System.Nullable(Of Decimal), ByVal persiavgstaffctc As System.Nullable(Of Decimal), ByVal sinetearnings As System.Nullable(Of Decimal), ByVal persinetearnings As System.Nullable(Of Decimal), ByVal sictcbynetearnings As System.Nullable(Of Decimal), ByVal persictcbynetearnings As System.Nullable(Of Decimal), ByVal sictcbyopexpenses As System.Nullable(Of Decimal), ByVal persictcbyopexpenses As System.Nullable(Of Decimal), ByVal ircaadjcptweiasst As System.Nullable(Of Decimal), ByVal perircaadjcptweiasst As System.Nullable(Of Decimal), ByVal ircatier1cpt As System.Nullable(Of Decimal), ByVal perircatier1cpt As System.Nullable(Of Decimal), ByVal iranplbyloans As System.Nullable(Of Decimal), ByVal periranplbyloans As System.Nullable(Of Decimal), ByVal irallprovbyln As System.Nullable(Of Decimal), ByVal perirallprovbyln As System.Nullable(Of Decimal), ByVal irllprovbynpln As System.Nullable(Of Decimal), ByVal perirllprovbynpln As System.Nullable(Of Decimal), ByVal irllabytotdep As System.Nullable(Of Decimal), ByVal perirllabytotdep As System.Nullable(Of Decimal), ByVal irltotlnby As System.Nullable(Of Decimal), ByVal perirltotlnby As System.Nullable(Of Decimal), ByVal irlddbytotdep As System.Nullable(Of Decimal), ByVal perirlddbytotdep As System.Nullable(Of Decimal), ByVal irlsavedep As System.Nullable(Of Decimal), ByVal perirlsavedep As System.Nullable(Of Decimal), ByVal irltimedep As System.Nullable(Of Decimal), ByVal perirltimedep As System.Nullable(Of Decimal), ByVal irlpubsecdep As System.Nullable(Of Decimal), ByVal perirlpubsecdep As System.Nullable(Of Decimal), ByVal irlcbnlr As System.Nullable(Of Decimal), ByVal perirlcbnlr As System.Nullable(Of Decimal), ByVal irlcbncres As System.Nullable(Of Decimal), ByVal perirlcbncres As System.Nullable(Of Decimal), ByVal ireproe As System.Nullable(Of Decimal), ByVal perireproe As System.Nullable(Of Decimal), ByVal ireproa As System.Nullable(Of Decimal), ByVal perireproa As System.Nullable(Of Decimal), ByVal irepnim As System.Nullable(Of Decimal), ByVal perirepnim As System.Nullable(Of Decimal), ByVal irepopexp As System.Nullable(Of Decimal), ByVal perirepopexp As System.Nullable(Of Decimal), ByVal irepgrossearn As System.Nullable(Of Decimal), ByVal perirepgrossearn As System.Nullable(Of Decimal), ByVal irepstaffctc As System.Nullable(Of Decimal), ByVal perirepstaffctc As System.Nullable(Of Decimal), ByVal irepearnpershare As System.Nullable(Of Decimal), ByVal perirepearnpershare As System.Nullable(Of Decimal), ByVal brcaptadeq As System.Nullable(Of Decimal), ByVal perbrcaptadeq As System.Nullable(Of Decimal), ByVal brasstquty As System.Nullable(Of Decimal), ByVal perbrasstquty As System.Nullable(Of Decimal), ByVal brliquidity As System.Nullable(Of Decimal), ByVal perbrliquidity As System.Nullable(Of Decimal), ByVal brprofitability As System.Nullable(Of Decimal), ByVal perbrprofitability As System.Nullable(Of Decimal), ByVal brcontliab As System.Nullable(Of Decimal), ByVal perbrcontliab As System.Nullable(Of Decimal), ByVal brquantscore As System.Nullable(Of Decimal), ByVal perbrquantscore As System.Nullable(Of Decimal), ByVal brmngquality As System.Nullable(Of Decimal), ByVal perbrmngquality As System.Nullable(Of Decimal), ByVal brpubconf As System.Nullable(Of Decimal), ByVal perbrpubconf As System.Nullable(Of Decimal), ByVal brmrktdom As System.Nullable(Of Decimal), ByVal perbrmrktdom As System.Nullable(Of Decimal), ByVal brqltyoffin As System.Nullable(Of Decimal), ByVal perbrqltyoffin As System.Nullable(Of Decimal), ByVal brexrating As System.Nullable(Of Decimal), ByVal perbrexrating As System.Nullable(Of Decimal), ByVal brstprbeh As System.Nullable(Of Decimal), ByVal perbrstprbeh As System.Nullable(Of Decimal), ByVal brqltyscore As System.Nullable(Of Decimal), ByVal perbrqltyscore As System.Nullable(Of Decimal), ByVal brrating As System.Nullable(Of Decimal), ByVal perbrrating As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
		_SSAnalysisId = ssanalysisid
		_BankId = bankid
		_AnalysisDate = analysisdate
		_CashEquivalent = cashequivalent
		_PerCashEquivalent = percashequivalent
		_Bills = bills
		_PerBills = perbills
		_QuotedInvestments = quotedinvestments
		_PerQuotedInvestments = perquotedinvestments
		_LiquidAssets = liquidassets
		_PerLiquidAssets = perliquidassets
		_BalNigerianBank = balnigerianbank
		_PerBalNigerianBank = perbalnigerianbank
		_BalOutNigerianBank = baloutnigerianbank
		_PerBalOutNigerianBank = perbaloutnigerianbank
		_BalOtherFls = balotherfls
		_PerBalOtherFls = perbalotherfls
		_ProvNonPref = provnonpref
		_PerProvNonPref = perprovnonpref
		_Totalbalance = totalbalance
		_PerTotalbalance = pertotalbalance
		_DirectLoanAdvGross = directloanadvgross
		_PerDirectLoanAdvGross = perdirectloanadvgross
		_CummLnLossProv = cummlnlossprov
		_PerCummLnLossProv = percummlnlossprov
		_DirectLnAdvNet = directlnadvnet
		_PerDirectLnAdvNet = perdirectlnadvnet
		_AdvUndFinLeaseNet = advundfinleasenet
		_PerAdvUndFinLeaseNet = peradvundfinleasenet
		_TotalLoanNet = totalloannet
		_PerTotalLoanNet = pertotalloannet
		_IntRecvAccInc = intrecvaccinc
		_PerIntRecvAccInc = perintrecvaccinc
		_OthFacilities = othfacilities
		_PerOthFacilities = perothfacilities
		_PrePayments = prepayments
		_PerPrePayments = perprepayments
		_IntPaidAdv = intpaidadv
		_PerIntPaidAdv = perintpaidadv
		_OthAccRecv = othaccrecv
		_PerOthAccRecv = perothaccrecv
		_ProvDoubtAcc = provdoubtacc
		_PerProvDoubtAcc = perprovdoubtacc
		_TotalOthAssets = totalothassets
		_PerTotalOthAssets = pertotalothassets
		_RestrictFunds = restrictfunds
		_PerRestrictFunds = perrestrictfunds
		_UndConsSubAssoc = undconssubassoc
		_PerUndConsSubAssoc = perundconssubassoc
		_OthLngTrmInvst = othlngtrminvst
		_PerOthLngTrmInvst = perothlngtrminvst
		_TotOthLngTrmAssets = totothlngtrmassets
		_PerTotOthLngTrmAssets = pertotothlngtrmassets
		_FxdAsstOpLease = fxdasstoplease
		_PerFxdAsstOpLease = perfxdasstoplease
		_PPEForOwn = ppeforown
		_PerPPEForOwn = perppeforown
		_GwillOthIntAsst = gwillothintasst
		_PerGwillOthIntAsst = pergwillothintasst
		_TotFxdAsstIntan = totfxdasstintan
		_PerTotFxdAsstIntan = pertotfxdasstintan
		_TotalAssets = totalassets
		_PerTotalAssets = pertotalassets
		_AccDirCrSubAsst = accdircrsubasst
		_PerAccDirCrSubAsst = peraccdircrsubasst
		_GrntIndemnitiesAsst = grntindemnitiesasst
		_PerGrntIndemnitiesAsst = pergrntindemnitiesasst
		_OthContingentAsst = othcontingentasst
		_PerOthContingentAsst = perothcontingentasst
		_TotContingentAsst = totcontingentasst
		_PerTotContingentAsst = pertotcontingentasst
		_TotAsstContingent = totasstcontingent
		_PerTotAsstContingent = pertotasstcontingent
		_ShareCapital = sharecapital
		_PerShareCapital = persharecapital
		_SharePremimum = sharepremimum
		_PerSharePremimum = persharepremimum
		_StatReserve = statreserve
		_PerStatReserve = perstatreserve
		_ExDiffReserve = exdiffreserve
		_PerExDiffReserve = perexdiffreserve
		_DepForShares = depforshares
		_PerDepForShares = perdepforshares
		_ReserveForBonus = reserveforbonus
		_PerReserveForBonus = perreserveforbonus
		_ReserveForGeneral = reserveforgeneral
		_PerReserveForGeneral = perreserveforgeneral
		_Tier1Capital = tier1capital
		_PerTier1Capital = pertier1capital
		_RevalueSurplus = revaluesurplus
		_PerRevalueSurplus = perrevaluesurplus
		_RedeemShare = redeemshare
		_PerRedeemShare = perredeemshare
		_OthLngTrmLiab = othlngtrmliab
		_PerOthLngTrmLiab = perothlngtrmliab
		_Tier2Capital = tier2capital
		_PerTier2Capital = pertier2capital
		_DmndCurrAcc = dmndcurracc
		_PerDmndCurrAcc = perdmndcurracc
		_SavingAccount = savingaccount
		_PerSavingAccount = persavingaccount
		_Time_ = time_
		_PerTime = pertime
		_InterBankTakings = interbanktakings
		_PerInterBankTakings = perinterbanktakings
		_CustFxBalance = custfxbalance
		_PerCustFxBalance = percustfxbalance
		_TotDepLiab = totdepliab
		_PerTotDepLiab = pertotdepliab
		_AccrRebates = accrrebates
		_PerAccrRebates = peraccrrebates
		_UnEarnIntDisc = unearnintdisc
		_PerUnEarnIntDisc = perunearnintdisc
		_ProvForContigen = provforcontigen
		_PerProvForContigen = perprovforcontigen
		_TaxPayable = taxpayable
		_PerTaxPayable = pertaxpayable
		_DividendPayable = dividendpayable
		_PerDividendPayable = perdividendpayable
		_OthAccPayable = othaccpayable
		_PerOthAccPayable = perothaccpayable
		_TotOthLiab = totothliab
		_PerTotOthLiab = pertotothliab
		_TotCapLiab = totcapliab
		_PerTotCapLiab = pertotcapliab
		_AccDirCrSubCont = accdircrsubcont
		_PerAccDirCrSubCont = peraccdircrsubcont
		_GrntIndemnitiesCont = grntindemnitiescont
		_PerGrntIndemnitiesCont = pergrntindemnitiescont
		_OthContingents = othcontingents
		_PerOthContingents = perothcontingents
		_TotContLiab = totcontliab
		_PerTotContLiab = pertotcontliab
		_TotCapLiabCont = totcapliabcont
		_PerTotCapLiabCont = pertotcapliabcont
		_Check_ = check_
		_PerCheck_ = percheck_
		_INCSTIntIncome = incstintincome
		_PerINCSTIntIncome = perincstintincome
		_INCSTIntExpenses = incstintexpenses
		_PerINCSTIntExpenses = perincstintexpenses
		_NetIntMarginB4LL = netintmarginb4ll
		_PerNetIntMarginB4LL = pernetintmarginb4ll
		_LnLossExpRecov = lnlossexprecov
		_PerLnLossExpRecov = perlnlossexprecov
		_NetIntMarginAfterLL = netintmarginafterll
		_PerNetIntMarginAfterLL = pernetintmarginafterll
		_INCSTFrgnExchange = incstfrgnexchange
		_PerINCSTFrgnExchange = perincstfrgnexchange
		_INCSTCommissions = incstcommissions
		_PerINCSTCommissions = perincstcommissions
		_INCSTFeesOthIncome = incstfeesothincome
		_PerINCSTFeesOthIncome = perincstfeesothincome
		_NetEarnings = netearnings
		_PerNetEarnings = pernetearnings
		_INCSTStaffCost = incststaffcost
		_PerINCSTStaffCost = perincststaffcost
		_INCSTDepExpenses = incstdepexpenses
		_PerINCSTDepExpenses = perincstdepexpenses
		_INCSTOthOpExpenses = incstothopexpenses
		_PerINCSTOthOpExpenses = perincstothopexpenses
		_OperExpenses = operexpenses
		_PerOperExpenses = peroperexpenses
		_ProfitB4UnusualTax = profitb4unusualtax
		_PerProfitB4UnusualTax = perprofitb4unusualtax
		_INCSTUnusualIncome = incstunusualincome
		_PerINCSTUnusualIncome = perincstunusualincome
		_INCSTUnusualExp = incstunusualexp
		_PerINCSTUnusualExp = perincstunusualexp
		_ProfitB4TaxAfUsuItem = profitb4taxafusuitem
		_PerProfitB4TaxAfUsuItem = perprofitb4taxafusuitem
		_INCSTTaxExpenses = incsttaxexpenses
		_PerINCSTTaxExpenses = perincsttaxexpenses
		_INCSTProfitAftTax = incstprofitafttax
		_PerINCSTProfitAftTax = perincstprofitafttax
		_INCSTStatResv = incststatresv
		_PerINCSTStatResv = perincststatresv
		_INCSTDebRedReserve = incstdebredreserve
		_PerINCSTDebRedReserve = perincstdebredreserve
		_INCSTPropDividend = incstpropdividend
		_PerINCSTPropDividend = perincstpropdividend
		_INCSTScripIssues = incstscripissues
		_PerINCSTScripIssues = perincstscripissues
		_INCSTBonusIssue = incstbonusissue
		_PerINCSTBonusIssue = perincstbonusissue
		_INCSTRetainedProfit = incstretainedprofit
		_PerINCSTRetainedProfit = perincstretainedprofit
		_INCSTRetainedProfitBF = incstretainedprofitbf
		_PerINCSTRetainedProfitBF = perincstretainedprofitbf
		_INCSTRetainedProfitCF = incstretainedprofitcf
		_PerINCSTRetainedProfitCF = perincstretainedprofitcf
		_INCSTCheck = incstcheck
		_PerINCSTCheck = perincstcheck
		_INCSTGrossEarnings = incstgrossearnings
		_PerINCSTGrossEarnings = perincstgrossearnings
		_PRNetIntMargin = prnetintmargin
		_PerPRNetIntMargin = perprnetintmargin
		_PRLLExpByIntInc = prllexpbyintinc
		_PerPRLLExpByIntInc = perprllexpbyintinc
		_PROpExpByNetEarnings = propexpbynetearnings
		_PerPROpExpByNetEarnings = perpropexpbynetearnings
		_PRReturnOnAssets = prreturnonassets
		_PerPRReturnOnAssets = perprreturnonassets
		_PRReturnOnEquity = prreturnonequity
		_PerPRReturnOnEquity = perprreturnonequity
		_PRNetIntIncByTotLnNet = prnetintincbytotlnnet
		_PerPRNetIntIncByTotLnNet = perprnetintincbytotlnnet
		_PRBreakEvenYield = prbreakevenyield
		_PerPRBreakEvenYield = perprbreakevenyield
		_PRGrossEarnAsstYield = prgrossearnasstyield
		_PerPRGrossEarnAsstYield = perprgrossearnasstyield
		_PROthIncByAdjOpInc = prothincbyadjopinc
		_PerPROthIncByAdjOpInc = perprothincbyadjopinc
		_PRIntExpByTotLnNet = printexpbytotlnnet
		_PerPRIntExpByTotLnNet = perprintexpbytotlnnet
		_LRTotLnByTotAsstCont = lrtotlnbytotasstcont
		_PerLRTotLnByTotAsstCont = perlrtotlnbytotasstcont
		_LRTotLnByTotDepLiab = lrtotlnbytotdepliab
		_PerLRTotLnByTotDepLiab = perlrtotlnbytotdepliab
		_LRBalByTotDepLiab = lrbalbytotdepliab
		_PerLRBalByTotDepLiab = perlrbalbytotdepliab
		_LRDmndDepByTotDep = lrdmnddepbytotdep
		_PerLRDmndDepByTotDep = perlrdmnddepbytotdep
		_LRSavDepByTotDep = lrsavdepbytotdep
		_PerLRSavDepByTotDep = perlrsavdepbytotdep
		_LRTimeDepByTotDep = lrtimedepbytotdep
		_PerLRTimeDepByTotDep = perlrtimedepbytotdep
		_LRFrgnBBalByTotDep = lrfrgnbbalbytotdep
		_PerLRFrgnBBalByTotDep = perlrfrgnbbalbytotdep
		_LRCustFxdBalByTotDep = lrcustfxdbalbytotdep
		_PerLRCustFxdBalByTotDep = perlrcustfxdbalbytotdep
		_LRLiquidRatio = lrliquidratio
		_PerLRLiquidRatio = perlrliquidratio
		_LRFundingRatio = lrfundingratio
		_PerLRFundingRatio = perlrfundingratio
		_LRLrgLiabDependence = lrlrgliabdependence
		_PerLRLrgLiabDependence = perlrlrgliabdependence
		_MPDLUnd1Month = mpdlund1month
		_PerMPDLUnd1Month = permpdlund1month
		_MPDL1To3Months = mpdl1to3months
		_PerMPDL1To3Months = permpdl1to3months
		_MPDL3To6Months = mpdl3to6months
		_PerMPDL3To6Months = permpdl3to6months
		_MPDL6To12Months = mpdl6to12months
		_PerMPDL6To12Months = permpdl6to12months
		_MPDLOvr12Months = mpdlovr12months
		_PerMPDLOvr12Months = permpdlovr12months
		_TotalLiabilities = totalliabilities
		_PerTotalLiabilities = pertotalliabilities
		_MPLAUnd1Month = mplaund1month
		_PerMPLAUnd1Month = permplaund1month
		_MPLA1To3Months = mpla1to3months
		_PerMPLA1To3Months = permpla1to3months
		_MPLA3To6Months = mpla3to6months
		_PerMPLA3To6Months = permpla3to6months
		_MPLA6To12Months = mpla6to12months
		_PerMPLA6To12Months = permpla6to12months
		_MPLA1To3Years = mpla1to3years
		_PerMPLA1To3Years = permpla1to3years
		_MPLAOvr3Years = mplaovr3years
		_PerMPLAOvr3Years = permplaovr3years
		_TotLoanAdvances = totloanadvances
		_PerTotLoanAdvances = pertotloanadvances
		_CCIUnd1Month = cciund1month
		_PerCCIUnd1Month = percciund1month
		_CCI1To3Months = cci1to3months
		_PerCCI1To3Months = percci1to3months
		_CCI3To6Months = cci3to6months
		_PerCCI3To6Months = percci3to6months
		_CCI6To12Months = cci6to12months
		_PerCCI6To12Months = percci6to12months
		_CCIOvr12Months = cciovr12months
		_PerCCIOvr12Months = percciovr12months
		_MCCIUnd1Month = mcciund1month
		_PerMCCIUnd1Month = permcciund1month
		_MCCI1To3Months = mcci1to3months
		_PerMCCI1To3Months = permcci1to3months
		_MCCI3To6Months = mcci3to6months
		_PerMCCI3To6Months = permcci3to6months
		_MCCI6To12Months = mcci6to12months
		_PerMCCI6To12Months = permcci6to12months
		_MCCIOvr12Months = mcciovr12months
		_PerMCCIOvr12Months = permcciovr12months
		_PerformingLoans = performingloans
		_PerPerformingLoans = perperformingloans
		_NPLSubStdLoans = nplsubstdloans
		_PerNPLSubStdLoans = pernplsubstdloans
		_NPLDoubtLoans = npldoubtloans
		_PerNPLDoubtLoans = pernpldoubtloans
		_NPLLostLoans = npllostloans
		_PerNPLLostLoans = pernpllostloans
		_TotNonPerfLoans = totnonperfloans
		_PerTotNonPerfLoans = pertotnonperfloans
		_TotalLoans = totalloans
		_PerTotalLoans = pertotalloans
		_NPLByTotLnGross = nplbytotlngross
		_PerNPLByTotLnGross = pernplbytotlngross
		_LLPByTotLnGross = llpbytotlngross
		_PerLLPByTotLnGross = perllpbytotlngross
		_LLPByNPL = llpbynpl
		_PerLLPByNPL = perllpbynpl
		_NPLByCapReserve = nplbycapreserve
		_PerNPLByCapReserve = pernplbycapreserve
		_LoanYield = loanyield
		_PerLoanYield = perloanyield
		_LoanLossChargeOff = loanlosschargeoff
		_PerLoanLossChargeOff = perloanlosschargeoff
		_CARTier1Capital = cartier1capital
		_PerCARTier1Capital = percartier1capital
		_CARTier2Capital = cartier2capital
		_PerCARTier2Capital = percartier2capital
		_CARAdjCapital = caradjcapital
		_PerCARAdjCapital = percaradjcapital
		_CARRiskWeightAsst = carriskweightasst
		_PerCARRiskWeightAsst = percarriskweightasst
		_CARAdjCptlByRisWAsst = caradjcptlbyriswasst
		_PerCARAdjCptlByRisWAsst = percaradjcptlbyriswasst
		_CARAdjCptlRatio = caradjcptlratio
		_PerCARAdjCptlRatio = percaradjcptlratio
		_CARTotFxdAsstByCptl = cartotfxdasstbycptl
		_PerCARTotFxdAsstByCptl = percartotfxdasstbycptl
		_CARTCptlFormRatio = cartcptlformratio
		_PerCARTCptlFormRatio = percartcptlformratio
		_CARTDividPayout = cartdividpayout
		_PerCARTDividPayout = percartdividpayout
		_EBFundBased = ebfundbased
		_PerEBFundBased = perebfundbased
		_EBForeignExchange = ebforeignexchange
		_PerEBForeignExchange = perebforeignexchange
		_EBCommisions = ebcommisions
		_PerEBCommisions = perebcommisions
		_EBFeesOther = ebfeesother
		_PerEBFeesOther = perebfeesother
		_SIAvgEmployees = siavgemployees
		_PerSIAvgEmployees = persiavgemployees
		_SIAvgStaffCTC = siavgstaffctc
		_PerSIAvgStaffCTC = persiavgstaffctc
		_SINetEarnings = sinetearnings
		_PerSINetEarnings = persinetearnings
		_SICTCByNetEarnings = sictcbynetearnings
		_PerSICTCByNetEarnings = persictcbynetearnings
		_SICTCByOpExpenses = sictcbyopexpenses
		_PerSICTCByOpExpenses = persictcbyopexpenses
		_IRCAAdjCptWeiAsst = ircaadjcptweiasst
		_PerIRCAAdjCptWeiAsst = perircaadjcptweiasst
		_IRCATier1Cpt = ircatier1cpt
		_PerIRCATier1Cpt = perircatier1cpt
		_IRANPLByLoans = iranplbyloans
		_PerIRANPLByLoans = periranplbyloans
		_IRALLProvByLn = irallprovbyln
		_PerIRALLProvByLn = perirallprovbyln
		_IRLLProvByNPLn = irllprovbynpln
		_PerIRLLProvByNPLn = perirllprovbynpln
		_IRLLAByTotDep = irllabytotdep
		_PerIRLLAByTotDep = perirllabytotdep
		_IRLTotLnBy = irltotlnby
		_PerIRLTotLnBy = perirltotlnby
		_IRLDDByTotDep = irlddbytotdep
		_PerIRLDDByTotDep = perirlddbytotdep
		_IRLSaveDep = irlsavedep
		_PerIRLSaveDep = perirlsavedep
		_IRLTimeDep = irltimedep
		_PerIRLTimeDep = perirltimedep
		_IRLPubSecDep = irlpubsecdep
		_PerIRLPubSecDep = perirlpubsecdep
		_IRLCBNLR = irlcbnlr
		_PerIRLCBNLR = perirlcbnlr
		_IRLCBNCRes = irlcbncres
		_PerIRLCBNCRes = perirlcbncres
		_IREPROE = ireproe
		_PerIREPROE = perireproe
		_IREPROA = ireproa
		_PerIREPROA = perireproa
		_IREPNIM = irepnim
		_PerIREPNIM = perirepnim
		_IREPOpExp = irepopexp
		_PerIREPOpExp = perirepopexp
		_IREPGrossEarn = irepgrossearn
		_PerIREPGrossEarn = perirepgrossearn
		_IREPStaffCTC = irepstaffctc
		_PerIREPStaffCTC = perirepstaffctc
		_IREPEarnPerShare = irepearnpershare
		_PerIREPEarnPerShare = perirepearnpershare
		_BRCaptAdeq = brcaptadeq
		_PerBRCaptAdeq = perbrcaptadeq
		_BRAsstQuty = brasstquty
		_PerBRAsstQuty = perbrasstquty
		_BRLiquidity = brliquidity
		_PerBRLiquidity = perbrliquidity
		_BRProfitability = brprofitability
		_PerBRProfitability = perbrprofitability
		_BRContLiab = brcontliab
		_PerBRContLiab = perbrcontliab
		_BRQuantScore = brquantscore
		_PerBRQuantScore = perbrquantscore
		_BRMngQuality = brmngquality
		_PerBRMngQuality = perbrmngquality
		_BRPubConf = brpubconf
		_PerBRPubConf = perbrpubconf
		_BRMrktDom = brmrktdom
		_PerBRMrktDom = perbrmrktdom
		_BRQltyOfFin = brqltyoffin
		_PerBRQltyOfFin = perbrqltyoffin
		_BRExRating = brexrating
		_PerBRExRating = perbrexrating
		_BRStPrBeh = brstprbeh
		_PerBRStPrBeh = perbrstprbeh
		_BRQltyScore = brqltyscore
		_PerBRQltyScore = perbrqltyscore
		_BRRating = brrating
		_PerBRRating = perbrrating
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
	End Sub

#End Region  'Model Methods
	
#Region "Model Accessors"

	''' <summary>
	''' Identity key, assigned by the database; Insert returns it.
	''' </summary>
	<AdDbColumnInfoAttribute( ColumnName:="SSAnalysisId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=True,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,IsReadOnly:=True,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
	Public Overridable Property SSAnalysisId() As System.Nullable(Of Integer)
		Get
			Return _SSAnalysisId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_SSAnalysisId = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BankId",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
	Public Overridable Property BankId() As System.Nullable(Of Integer)
		Get
			Return _BankId
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_BankId = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="AnalysisDate",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
	Public Overridable Property AnalysisDate() As System.Nullable(Of Date)
		Get
			Return _AnalysisDate
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_AnalysisDate = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CashEquivalent",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CashEquivalent() As System.Nullable(Of Decimal)
		Get
			Return _CashEquivalent
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CashEquivalent = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCashEquivalent",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCashEquivalent() As System.Nullable(Of Decimal)
		Get
			Return _PerCashEquivalent
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCashEquivalent = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="Bills",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property Bills() As System.Nullable(Of Decimal)
		Get
			Return _Bills
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Bills = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBills",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBills() As System.Nullable(Of Decimal)
		Get
			Return _PerBills
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBills = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="QuotedInvestments",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property QuotedInvestments() As System.Nullable(Of Decimal)
		Get
			Return _QuotedInvestments
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_QuotedInvestments = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerQuotedInvestments",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerQuotedInvestments() As System.Nullable(Of Decimal)
		Get
			Return _PerQuotedInvestments
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerQuotedInvestments = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LiquidAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LiquidAssets() As System.Nullable(Of Decimal)
		Get
			Return _LiquidAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LiquidAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLiquidAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLiquidAssets() As System.Nullable(Of Decimal)
		Get
			Return _PerLiquidAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLiquidAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BalNigerianBank",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BalNigerianBank() As System.Nullable(Of Decimal)
		Get
			Return _BalNigerianBank
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BalNigerianBank = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBalNigerianBank",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBalNigerianBank() As System.Nullable(Of Decimal)
		Get
			Return _PerBalNigerianBank
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBalNigerianBank = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BalOutNigerianBank",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BalOutNigerianBank() As System.Nullable(Of Decimal)
		Get
			Return _BalOutNigerianBank
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BalOutNigerianBank = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBalOutNigerianBank",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBalOutNigerianBank() As System.Nullable(Of Decimal)
		Get
			Return _PerBalOutNigerianBank
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBalOutNigerianBank = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BalOtherFls",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BalOtherFls() As System.Nullable(Of Decimal)
		Get
			Return _BalOtherFls
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BalOtherFls = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBalOtherFls",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBalOtherFls() As System.Nullable(Of Decimal)
		Get
			Return _PerBalOtherFls
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBalOtherFls = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ProvNonPref",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ProvNonPref() As System.Nullable(Of Decimal)
		Get
			Return _ProvNonPref
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ProvNonPref = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerProvNonPref",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerProvNonPref() As System.Nullable(Of Decimal)
		Get
			Return _PerProvNonPref
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerProvNonPref = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="Totalbalance",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property Totalbalance() As System.Nullable(Of Decimal)
		Get
			Return _Totalbalance
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Totalbalance = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotalbalance",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotalbalance() As System.Nullable(Of Decimal)
		Get
			Return _PerTotalbalance
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotalbalance = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="DirectLoanAdvGross",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property DirectLoanAdvGross() As System.Nullable(Of Decimal)
		Get
			Return _DirectLoanAdvGross
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_DirectLoanAdvGross = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerDirectLoanAdvGross",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerDirectLoanAdvGross() As System.Nullable(Of Decimal)
		Get
			Return _PerDirectLoanAdvGross
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerDirectLoanAdvGross = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CummLnLossProv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CummLnLossProv() As System.Nullable(Of Decimal)
		Get
			Return _CummLnLossProv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CummLnLossProv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCummLnLossProv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCummLnLossProv() As System.Nullable(Of Decimal)
		Get
			Return _PerCummLnLossProv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCummLnLossProv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="DirectLnAdvNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property DirectLnAdvNet() As System.Nullable(Of Decimal)
		Get
			Return _DirectLnAdvNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_DirectLnAdvNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerDirectLnAdvNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerDirectLnAdvNet() As System.Nullable(Of Decimal)
		Get
			Return _PerDirectLnAdvNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerDirectLnAdvNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="AdvUndFinLeaseNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property AdvUndFinLeaseNet() As System.Nullable(Of Decimal)
		Get
			Return _AdvUndFinLeaseNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_AdvUndFinLeaseNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerAdvUndFinLeaseNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerAdvUndFinLeaseNet() As System.Nullable(Of Decimal)
		Get
			Return _PerAdvUndFinLeaseNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerAdvUndFinLeaseNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotalLoanNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotalLoanNet() As System.Nullable(Of Decimal)
		Get
			Return _TotalLoanNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotalLoanNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotalLoanNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotalLoanNet() As System.Nullable(Of Decimal)
		Get
			Return _PerTotalLoanNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotalLoanNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IntRecvAccInc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IntRecvAccInc() As System.Nullable(Of Decimal)
		Get
			Return _IntRecvAccInc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IntRecvAccInc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIntRecvAccInc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIntRecvAccInc() As System.Nullable(Of Decimal)
		Get
			Return _PerIntRecvAccInc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIntRecvAccInc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthFacilities",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthFacilities() As System.Nullable(Of Decimal)
		Get
			Return _OthFacilities
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthFacilities = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthFacilities",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthFacilities() As System.Nullable(Of Decimal)
		Get
			Return _PerOthFacilities
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthFacilities = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PrePayments",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PrePayments() As System.Nullable(Of Decimal)
		Get
			Return _PrePayments
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PrePayments = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPrePayments",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPrePayments() As System.Nullable(Of Decimal)
		Get
			Return _PerPrePayments
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPrePayments = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IntPaidAdv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IntPaidAdv() As System.Nullable(Of Decimal)
		Get
			Return _IntPaidAdv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IntPaidAdv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIntPaidAdv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIntPaidAdv() As System.Nullable(Of Decimal)
		Get
			Return _PerIntPaidAdv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIntPaidAdv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthAccRecv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthAccRecv() As System.Nullable(Of Decimal)
		Get
			Return _OthAccRecv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthAccRecv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthAccRecv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthAccRecv() As System.Nullable(Of Decimal)
		Get
			Return _PerOthAccRecv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthAccRecv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ProvDoubtAcc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ProvDoubtAcc() As System.Nullable(Of Decimal)
		Get
			Return _ProvDoubtAcc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ProvDoubtAcc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerProvDoubtAcc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerProvDoubtAcc() As System.Nullable(Of Decimal)
		Get
			Return _PerProvDoubtAcc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerProvDoubtAcc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotalOthAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotalOthAssets() As System.Nullable(Of Decimal)
		Get
			Return _TotalOthAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotalOthAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotalOthAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotalOthAssets() As System.Nullable(Of Decimal)
		Get
			Return _PerTotalOthAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotalOthAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="RestrictFunds",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property RestrictFunds() As System.Nullable(Of Decimal)
		Get
			Return _RestrictFunds
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_RestrictFunds = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerRestrictFunds",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerRestrictFunds() As System.Nullable(Of Decimal)
		Get
			Return _PerRestrictFunds
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerRestrictFunds = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="UndConsSubAssoc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property UndConsSubAssoc() As System.Nullable(Of Decimal)
		Get
			Return _UndConsSubAssoc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_UndConsSubAssoc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerUndConsSubAssoc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerUndConsSubAssoc() As System.Nullable(Of Decimal)
		Get
			Return _PerUndConsSubAssoc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerUndConsSubAssoc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthLngTrmInvst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthLngTrmInvst() As System.Nullable(Of Decimal)
		Get
			Return _OthLngTrmInvst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthLngTrmInvst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthLngTrmInvst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthLngTrmInvst() As System.Nullable(Of Decimal)
		Get
			Return _PerOthLngTrmInvst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthLngTrmInvst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotOthLngTrmAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotOthLngTrmAssets() As System.Nullable(Of Decimal)
		Get
			Return _TotOthLngTrmAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotOthLngTrmAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotOthLngTrmAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotOthLngTrmAssets() As System.Nullable(Of Decimal)
		Get
			Return _PerTotOthLngTrmAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotOthLngTrmAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="FxdAsstOpLease",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property FxdAsstOpLease() As System.Nullable(Of Decimal)
		Get
			Return _FxdAsstOpLease
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_FxdAsstOpLease = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerFxdAsstOpLease",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerFxdAsstOpLease() As System.Nullable(Of Decimal)
		Get
			Return _PerFxdAsstOpLease
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerFxdAsstOpLease = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PPEForOwn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PPEForOwn() As System.Nullable(Of Decimal)
		Get
			Return _PPEForOwn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PPEForOwn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPPEForOwn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPPEForOwn() As System.Nullable(Of Decimal)
		Get
			Return _PerPPEForOwn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPPEForOwn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="GwillOthIntAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property GwillOthIntAsst() As System.Nullable(Of Decimal)
		Get
			Return _GwillOthIntAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_GwillOthIntAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerGwillOthIntAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerGwillOthIntAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerGwillOthIntAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerGwillOthIntAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotFxdAsstIntan",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotFxdAsstIntan() As System.Nullable(Of Decimal)
		Get
			Return _TotFxdAsstIntan
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotFxdAsstIntan = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotFxdAsstIntan",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotFxdAsstIntan() As System.Nullable(Of Decimal)
		Get
			Return _PerTotFxdAsstIntan
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotFxdAsstIntan = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotalAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotalAssets() As System.Nullable(Of Decimal)
		Get
			Return _TotalAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotalAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotalAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotalAssets() As System.Nullable(Of Decimal)
		Get
			Return _PerTotalAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotalAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="AccDirCrSubAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property AccDirCrSubAsst() As System.Nullable(Of Decimal)
		Get
			Return _AccDirCrSubAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_AccDirCrSubAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerAccDirCrSubAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerAccDirCrSubAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerAccDirCrSubAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerAccDirCrSubAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="GrntIndemnitiesAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property GrntIndemnitiesAsst() As System.Nullable(Of Decimal)
		Get
			Return _GrntIndemnitiesAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_GrntIndemnitiesAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerGrntIndemnitiesAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerGrntIndemnitiesAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerGrntIndemnitiesAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerGrntIndemnitiesAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthContingentAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthContingentAsst() As System.Nullable(Of Decimal)
		Get
			Return _OthContingentAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthContingentAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthContingentAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthContingentAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerOthContingentAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthContingentAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotContingentAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotContingentAsst() As System.Nullable(Of Decimal)
		Get
			Return _TotContingentAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotContingentAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotContingentAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotContingentAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerTotContingentAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotContingentAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotAsstContingent",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotAsstContingent() As System.Nullable(Of Decimal)
		Get
			Return _TotAsstContingent
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotAsstContingent = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotAsstContingent",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotAsstContingent() As System.Nullable(Of Decimal)
		Get
			Return _PerTotAsstContingent
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotAsstContingent = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ShareCapital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ShareCapital() As System.Nullable(Of Decimal)
		Get
			Return _ShareCapital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ShareCapital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerShareCapital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerShareCapital() As System.Nullable(Of Decimal)
		Get
			Return _PerShareCapital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerShareCapital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SharePremimum",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SharePremimum() As System.Nullable(Of Decimal)
		Get
			Return _SharePremimum
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SharePremimum = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSharePremimum",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSharePremimum() As System.Nullable(Of Decimal)
		Get
			Return _PerSharePremimum
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSharePremimum = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="StatReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property StatReserve() As System.Nullable(Of Decimal)
		Get
			Return _StatReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_StatReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerStatReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerStatReserve() As System.Nullable(Of Decimal)
		Get
			Return _PerStatReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerStatReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ExDiffReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ExDiffReserve() As System.Nullable(Of Decimal)
		Get
			Return _ExDiffReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ExDiffReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerExDiffReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerExDiffReserve() As System.Nullable(Of Decimal)
		Get
			Return _PerExDiffReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerExDiffReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="DepForShares",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property DepForShares() As System.Nullable(Of Decimal)
		Get
			Return _DepForShares
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_DepForShares = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerDepForShares",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerDepForShares() As System.Nullable(Of Decimal)
		Get
			Return _PerDepForShares
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerDepForShares = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ReserveForBonus",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ReserveForBonus() As System.Nullable(Of Decimal)
		Get
			Return _ReserveForBonus
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ReserveForBonus = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerReserveForBonus",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerReserveForBonus() As System.Nullable(Of Decimal)
		Get
			Return _PerReserveForBonus
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerReserveForBonus = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ReserveForGeneral",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ReserveForGeneral() As System.Nullable(Of Decimal)
		Get
			Return _ReserveForGeneral
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ReserveForGeneral = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerReserveForGeneral",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerReserveForGeneral() As System.Nullable(Of Decimal)
		Get
			Return _PerReserveForGeneral
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerReserveForGeneral = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="Tier1Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property Tier1Capital() As System.Nullable(Of Decimal)
		Get
			Return _Tier1Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Tier1Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTier1Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTier1Capital() As System.Nullable(Of Decimal)
		Get
			Return _PerTier1Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTier1Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="RevalueSurplus",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property RevalueSurplus() As System.Nullable(Of Decimal)
		Get
			Return _RevalueSurplus
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_RevalueSurplus = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerRevalueSurplus",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerRevalueSurplus() As System.Nullable(Of Decimal)
		Get
			Return _PerRevalueSurplus
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerRevalueSurplus = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="RedeemShare",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property RedeemShare() As System.Nullable(Of Decimal)
		Get
			Return _RedeemShare
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_RedeemShare = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerRedeemShare",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerRedeemShare() As System.Nullable(Of Decimal)
		Get
			Return _PerRedeemShare
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerRedeemShare = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthLngTrmLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthLngTrmLiab() As System.Nullable(Of Decimal)
		Get
			Return _OthLngTrmLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthLngTrmLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthLngTrmLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthLngTrmLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerOthLngTrmLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthLngTrmLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="Tier2Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property Tier2Capital() As System.Nullable(Of Decimal)
		Get
			Return _Tier2Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Tier2Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTier2Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTier2Capital() As System.Nullable(Of Decimal)
		Get
			Return _PerTier2Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTier2Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="DmndCurrAcc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property DmndCurrAcc() As System.Nullable(Of Decimal)
		Get
			Return _DmndCurrAcc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_DmndCurrAcc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerDmndCurrAcc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerDmndCurrAcc() As System.Nullable(Of Decimal)
		Get
			Return _PerDmndCurrAcc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerDmndCurrAcc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SavingAccount",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SavingAccount() As System.Nullable(Of Decimal)
		Get
			Return _SavingAccount
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SavingAccount = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSavingAccount",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSavingAccount() As System.Nullable(Of Decimal)
		Get
			Return _PerSavingAccount
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSavingAccount = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="Time_",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property Time_() As System.Nullable(Of Decimal)
		Get
			Return _Time_
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Time_ = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTime",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTime() As System.Nullable(Of Decimal)
		Get
			Return _PerTime
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTime = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="InterBankTakings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property InterBankTakings() As System.Nullable(Of Decimal)
		Get
			Return _InterBankTakings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_InterBankTakings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerInterBankTakings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerInterBankTakings() As System.Nullable(Of Decimal)
		Get
			Return _PerInterBankTakings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerInterBankTakings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CustFxBalance",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CustFxBalance() As System.Nullable(Of Decimal)
		Get
			Return _CustFxBalance
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CustFxBalance = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCustFxBalance",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCustFxBalance() As System.Nullable(Of Decimal)
		Get
			Return _PerCustFxBalance
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCustFxBalance = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotDepLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotDepLiab() As System.Nullable(Of Decimal)
		Get
			Return _TotDepLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotDepLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotDepLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotDepLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerTotDepLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotDepLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="AccrRebates",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property AccrRebates() As System.Nullable(Of Decimal)
		Get
			Return _AccrRebates
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_AccrRebates = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerAccrRebates",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerAccrRebates() As System.Nullable(Of Decimal)
		Get
			Return _PerAccrRebates
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerAccrRebates = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="UnEarnIntDisc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property UnEarnIntDisc() As System.Nullable(Of Decimal)
		Get
			Return _UnEarnIntDisc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_UnEarnIntDisc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerUnEarnIntDisc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerUnEarnIntDisc() As System.Nullable(Of Decimal)
		Get
			Return _PerUnEarnIntDisc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerUnEarnIntDisc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ProvForContigen",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ProvForContigen() As System.Nullable(Of Decimal)
		Get
			Return _ProvForContigen
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ProvForContigen = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerProvForContigen",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerProvForContigen() As System.Nullable(Of Decimal)
		Get
			Return _PerProvForContigen
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerProvForContigen = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TaxPayable",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TaxPayable() As System.Nullable(Of Decimal)
		Get
			Return _TaxPayable
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TaxPayable = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTaxPayable",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTaxPayable() As System.Nullable(Of Decimal)
		Get
			Return _PerTaxPayable
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTaxPayable = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="DividendPayable",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property DividendPayable() As System.Nullable(Of Decimal)
		Get
			Return _DividendPayable
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_DividendPayable = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerDividendPayable",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerDividendPayable() As System.Nullable(Of Decimal)
		Get
			Return _PerDividendPayable
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerDividendPayable = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthAccPayable",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthAccPayable() As System.Nullable(Of Decimal)
		Get
			Return _OthAccPayable
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthAccPayable = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthAccPayable",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthAccPayable() As System.Nullable(Of Decimal)
		Get
			Return _PerOthAccPayable
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthAccPayable = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotOthLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotOthLiab() As System.Nullable(Of Decimal)
		Get
			Return _TotOthLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotOthLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotOthLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotOthLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerTotOthLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotOthLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotCapLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotCapLiab() As System.Nullable(Of Decimal)
		Get
			Return _TotCapLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotCapLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotCapLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotCapLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerTotCapLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotCapLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="AccDirCrSubCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property AccDirCrSubCont() As System.Nullable(Of Decimal)
		Get
			Return _AccDirCrSubCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_AccDirCrSubCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerAccDirCrSubCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerAccDirCrSubCont() As System.Nullable(Of Decimal)
		Get
			Return _PerAccDirCrSubCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerAccDirCrSubCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="GrntIndemnitiesCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property GrntIndemnitiesCont() As System.Nullable(Of Decimal)
		Get
			Return _GrntIndemnitiesCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_GrntIndemnitiesCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerGrntIndemnitiesCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerGrntIndemnitiesCont() As System.Nullable(Of Decimal)
		Get
			Return _PerGrntIndemnitiesCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerGrntIndemnitiesCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OthContingents",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OthContingents() As System.Nullable(Of Decimal)
		Get
			Return _OthContingents
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OthContingents = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOthContingents",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOthContingents() As System.Nullable(Of Decimal)
		Get
			Return _PerOthContingents
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOthContingents = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotContLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotContLiab() As System.Nullable(Of Decimal)
		Get
			Return _TotContLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotContLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotContLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotContLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerTotContLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotContLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotCapLiabCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotCapLiabCont() As System.Nullable(Of Decimal)
		Get
			Return _TotCapLiabCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotCapLiabCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotCapLiabCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotCapLiabCont() As System.Nullable(Of Decimal)
		Get
			Return _PerTotCapLiabCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotCapLiabCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="Check_",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property Check_() As System.Nullable(Of Decimal)
		Get
			Return _Check_
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_Check_ = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCheck_",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCheck_() As System.Nullable(Of Decimal)
		Get
			Return _PerCheck_
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCheck_ = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTIntIncome",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTIntIncome() As System.Nullable(Of Decimal)
		Get
			Return _INCSTIntIncome
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTIntIncome = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTIntIncome",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTIntIncome() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTIntIncome
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTIntIncome = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTIntExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTIntExpenses() As System.Nullable(Of Decimal)
		Get
			Return _INCSTIntExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTIntExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTIntExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTIntExpenses() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTIntExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTIntExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NetIntMarginB4LL",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NetIntMarginB4LL() As System.Nullable(Of Decimal)
		Get
			Return _NetIntMarginB4LL
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NetIntMarginB4LL = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNetIntMarginB4LL",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNetIntMarginB4LL() As System.Nullable(Of Decimal)
		Get
			Return _PerNetIntMarginB4LL
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNetIntMarginB4LL = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LnLossExpRecov",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LnLossExpRecov() As System.Nullable(Of Decimal)
		Get
			Return _LnLossExpRecov
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LnLossExpRecov = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLnLossExpRecov",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLnLossExpRecov() As System.Nullable(Of Decimal)
		Get
			Return _PerLnLossExpRecov
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLnLossExpRecov = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NetIntMarginAfterLL",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NetIntMarginAfterLL() As System.Nullable(Of Decimal)
		Get
			Return _NetIntMarginAfterLL
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NetIntMarginAfterLL = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNetIntMarginAfterLL",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNetIntMarginAfterLL() As System.Nullable(Of Decimal)
		Get
			Return _PerNetIntMarginAfterLL
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNetIntMarginAfterLL = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTFrgnExchange",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTFrgnExchange() As System.Nullable(Of Decimal)
		Get
			Return _INCSTFrgnExchange
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTFrgnExchange = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTFrgnExchange",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTFrgnExchange() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTFrgnExchange
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTFrgnExchange = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTCommissions",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTCommissions() As System.Nullable(Of Decimal)
		Get
			Return _INCSTCommissions
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTCommissions = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTCommissions",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTCommissions() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTCommissions
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTCommissions = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTFeesOthIncome",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTFeesOthIncome() As System.Nullable(Of Decimal)
		Get
			Return _INCSTFeesOthIncome
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTFeesOthIncome = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTFeesOthIncome",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTFeesOthIncome() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTFeesOthIncome
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTFeesOthIncome = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _NetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _PerNetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTStaffCost",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTStaffCost() As System.Nullable(Of Decimal)
		Get
			Return _INCSTStaffCost
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTStaffCost = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTStaffCost",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTStaffCost() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTStaffCost
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTStaffCost = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTDepExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTDepExpenses() As System.Nullable(Of Decimal)
		Get
			Return _INCSTDepExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTDepExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTDepExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTDepExpenses() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTDepExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTDepExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTOthOpExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTOthOpExpenses() As System.Nullable(Of Decimal)
		Get
			Return _INCSTOthOpExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTOthOpExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTOthOpExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTOthOpExpenses() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTOthOpExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTOthOpExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="OperExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property OperExpenses() As System.Nullable(Of Decimal)
		Get
			Return _OperExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_OperExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerOperExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerOperExpenses() As System.Nullable(Of Decimal)
		Get
			Return _PerOperExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerOperExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ProfitB4UnusualTax",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ProfitB4UnusualTax() As System.Nullable(Of Decimal)
		Get
			Return _ProfitB4UnusualTax
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ProfitB4UnusualTax = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerProfitB4UnusualTax",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerProfitB4UnusualTax() As System.Nullable(Of Decimal)
		Get
			Return _PerProfitB4UnusualTax
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerProfitB4UnusualTax = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTUnusualIncome",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTUnusualIncome() As System.Nullable(Of Decimal)
		Get
			Return _INCSTUnusualIncome
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTUnusualIncome = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTUnusualIncome",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTUnusualIncome() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTUnusualIncome
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTUnusualIncome = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTUnusualExp",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTUnusualExp() As System.Nullable(Of Decimal)
		Get
			Return _INCSTUnusualExp
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTUnusualExp = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTUnusualExp",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTUnusualExp() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTUnusualExp
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTUnusualExp = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="ProfitB4TaxAfUsuItem",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property ProfitB4TaxAfUsuItem() As System.Nullable(Of Decimal)
		Get
			Return _ProfitB4TaxAfUsuItem
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_ProfitB4TaxAfUsuItem = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerProfitB4TaxAfUsuItem",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerProfitB4TaxAfUsuItem() As System.Nullable(Of Decimal)
		Get
			Return _PerProfitB4TaxAfUsuItem
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerProfitB4TaxAfUsuItem = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTTaxExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTTaxExpenses() As System.Nullable(Of Decimal)
		Get
			Return _INCSTTaxExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTTaxExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTTaxExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTTaxExpenses() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTTaxExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTTaxExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTProfitAftTax",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTProfitAftTax() As System.Nullable(Of Decimal)
		Get
			Return _INCSTProfitAftTax
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTProfitAftTax = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTProfitAftTax",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTProfitAftTax() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTProfitAftTax
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTProfitAftTax = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTStatResv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTStatResv() As System.Nullable(Of Decimal)
		Get
			Return _INCSTStatResv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTStatResv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTStatResv",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTStatResv() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTStatResv
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTStatResv = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTDebRedReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTDebRedReserve() As System.Nullable(Of Decimal)
		Get
			Return _INCSTDebRedReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTDebRedReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTDebRedReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTDebRedReserve() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTDebRedReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTDebRedReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTPropDividend",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTPropDividend() As System.Nullable(Of Decimal)
		Get
			Return _INCSTPropDividend
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTPropDividend = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTPropDividend",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTPropDividend() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTPropDividend
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTPropDividend = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTScripIssues",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTScripIssues() As System.Nullable(Of Decimal)
		Get
			Return _INCSTScripIssues
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTScripIssues = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTScripIssues",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTScripIssues() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTScripIssues
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTScripIssues = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTBonusIssue",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTBonusIssue() As System.Nullable(Of Decimal)
		Get
			Return _INCSTBonusIssue
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTBonusIssue = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTBonusIssue",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTBonusIssue() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTBonusIssue
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTBonusIssue = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTRetainedProfit",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTRetainedProfit() As System.Nullable(Of Decimal)
		Get
			Return _INCSTRetainedProfit
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTRetainedProfit = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTRetainedProfit",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTRetainedProfit() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTRetainedProfit
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTRetainedProfit = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTRetainedProfitBF",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTRetainedProfitBF() As System.Nullable(Of Decimal)
		Get
			Return _INCSTRetainedProfitBF
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTRetainedProfitBF = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTRetainedProfitBF",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTRetainedProfitBF() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTRetainedProfitBF
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTRetainedProfitBF = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTRetainedProfitCF",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTRetainedProfitCF() As System.Nullable(Of Decimal)
		Get
			Return _INCSTRetainedProfitCF
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTRetainedProfitCF = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTRetainedProfitCF",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTRetainedProfitCF() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTRetainedProfitCF
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTRetainedProfitCF = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTCheck",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTCheck() As System.Nullable(Of Decimal)
		Get
			Return _INCSTCheck
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTCheck = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTCheck",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTCheck() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTCheck
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTCheck = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="INCSTGrossEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property INCSTGrossEarnings() As System.Nullable(Of Decimal)
		Get
			Return _INCSTGrossEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_INCSTGrossEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerINCSTGrossEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerINCSTGrossEarnings() As System.Nullable(Of Decimal)
		Get
			Return _PerINCSTGrossEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerINCSTGrossEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRNetIntMargin",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRNetIntMargin() As System.Nullable(Of Decimal)
		Get
			Return _PRNetIntMargin
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRNetIntMargin = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRNetIntMargin",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRNetIntMargin() As System.Nullable(Of Decimal)
		Get
			Return _PerPRNetIntMargin
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRNetIntMargin = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRLLExpByIntInc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRLLExpByIntInc() As System.Nullable(Of Decimal)
		Get
			Return _PRLLExpByIntInc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRLLExpByIntInc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRLLExpByIntInc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRLLExpByIntInc() As System.Nullable(Of Decimal)
		Get
			Return _PerPRLLExpByIntInc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRLLExpByIntInc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PROpExpByNetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PROpExpByNetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _PROpExpByNetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PROpExpByNetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPROpExpByNetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPROpExpByNetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _PerPROpExpByNetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPROpExpByNetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRReturnOnAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRReturnOnAssets() As System.Nullable(Of Decimal)
		Get
			Return _PRReturnOnAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRReturnOnAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRReturnOnAssets",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRReturnOnAssets() As System.Nullable(Of Decimal)
		Get
			Return _PerPRReturnOnAssets
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRReturnOnAssets = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRReturnOnEquity",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRReturnOnEquity() As System.Nullable(Of Decimal)
		Get
			Return _PRReturnOnEquity
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRReturnOnEquity = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRReturnOnEquity",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRReturnOnEquity() As System.Nullable(Of Decimal)
		Get
			Return _PerPRReturnOnEquity
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRReturnOnEquity = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRNetIntIncByTotLnNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRNetIntIncByTotLnNet() As System.Nullable(Of Decimal)
		Get
			Return _PRNetIntIncByTotLnNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRNetIntIncByTotLnNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRNetIntIncByTotLnNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRNetIntIncByTotLnNet() As System.Nullable(Of Decimal)
		Get
			Return _PerPRNetIntIncByTotLnNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRNetIntIncByTotLnNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRBreakEvenYield",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRBreakEvenYield() As System.Nullable(Of Decimal)
		Get
			Return _PRBreakEvenYield
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRBreakEvenYield = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRBreakEvenYield",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRBreakEvenYield() As System.Nullable(Of Decimal)
		Get
			Return _PerPRBreakEvenYield
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRBreakEvenYield = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRGrossEarnAsstYield",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRGrossEarnAsstYield() As System.Nullable(Of Decimal)
		Get
			Return _PRGrossEarnAsstYield
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRGrossEarnAsstYield = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRGrossEarnAsstYield",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRGrossEarnAsstYield() As System.Nullable(Of Decimal)
		Get
			Return _PerPRGrossEarnAsstYield
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRGrossEarnAsstYield = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PROthIncByAdjOpInc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PROthIncByAdjOpInc() As System.Nullable(Of Decimal)
		Get
			Return _PROthIncByAdjOpInc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PROthIncByAdjOpInc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPROthIncByAdjOpInc",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPROthIncByAdjOpInc() As System.Nullable(Of Decimal)
		Get
			Return _PerPROthIncByAdjOpInc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPROthIncByAdjOpInc = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PRIntExpByTotLnNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PRIntExpByTotLnNet() As System.Nullable(Of Decimal)
		Get
			Return _PRIntExpByTotLnNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PRIntExpByTotLnNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPRIntExpByTotLnNet",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPRIntExpByTotLnNet() As System.Nullable(Of Decimal)
		Get
			Return _PerPRIntExpByTotLnNet
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPRIntExpByTotLnNet = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRTotLnByTotAsstCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRTotLnByTotAsstCont() As System.Nullable(Of Decimal)
		Get
			Return _LRTotLnByTotAsstCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRTotLnByTotAsstCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRTotLnByTotAsstCont",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRTotLnByTotAsstCont() As System.Nullable(Of Decimal)
		Get
			Return _PerLRTotLnByTotAsstCont
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRTotLnByTotAsstCont = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRTotLnByTotDepLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRTotLnByTotDepLiab() As System.Nullable(Of Decimal)
		Get
			Return _LRTotLnByTotDepLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRTotLnByTotDepLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRTotLnByTotDepLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRTotLnByTotDepLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerLRTotLnByTotDepLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRTotLnByTotDepLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRBalByTotDepLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRBalByTotDepLiab() As System.Nullable(Of Decimal)
		Get
			Return _LRBalByTotDepLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRBalByTotDepLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRBalByTotDepLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRBalByTotDepLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerLRBalByTotDepLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRBalByTotDepLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRDmndDepByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRDmndDepByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _LRDmndDepByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRDmndDepByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRDmndDepByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRDmndDepByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerLRDmndDepByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRDmndDepByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRSavDepByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRSavDepByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _LRSavDepByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRSavDepByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRSavDepByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRSavDepByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerLRSavDepByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRSavDepByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRTimeDepByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRTimeDepByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _LRTimeDepByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRTimeDepByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRTimeDepByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRTimeDepByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerLRTimeDepByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRTimeDepByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRFrgnBBalByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRFrgnBBalByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _LRFrgnBBalByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRFrgnBBalByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRFrgnBBalByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRFrgnBBalByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerLRFrgnBBalByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRFrgnBBalByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRCustFxdBalByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRCustFxdBalByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _LRCustFxdBalByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRCustFxdBalByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRCustFxdBalByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRCustFxdBalByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerLRCustFxdBalByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRCustFxdBalByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRLiquidRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRLiquidRatio() As System.Nullable(Of Decimal)
		Get
			Return _LRLiquidRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRLiquidRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRLiquidRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRLiquidRatio() As System.Nullable(Of Decimal)
		Get
			Return _PerLRLiquidRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRLiquidRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRFundingRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRFundingRatio() As System.Nullable(Of Decimal)
		Get
			Return _LRFundingRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRFundingRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRFundingRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRFundingRatio() As System.Nullable(Of Decimal)
		Get
			Return _PerLRFundingRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRFundingRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LRLrgLiabDependence",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LRLrgLiabDependence() As System.Nullable(Of Decimal)
		Get
			Return _LRLrgLiabDependence
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LRLrgLiabDependence = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLRLrgLiabDependence",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLRLrgLiabDependence() As System.Nullable(Of Decimal)
		Get
			Return _PerLRLrgLiabDependence
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLRLrgLiabDependence = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPDLUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPDLUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _MPDLUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPDLUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPDLUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPDLUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _PerMPDLUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPDLUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPDL1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPDL1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _MPDL1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPDL1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPDL1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPDL1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPDL1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPDL1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPDL3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPDL3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _MPDL3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPDL3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPDL3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPDL3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPDL3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPDL3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPDL6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPDL6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _MPDL6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPDL6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPDL6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPDL6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPDL6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPDL6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPDLOvr12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPDLOvr12Months() As System.Nullable(Of Decimal)
		Get
			Return _MPDLOvr12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPDLOvr12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPDLOvr12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPDLOvr12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPDLOvr12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPDLOvr12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotalLiabilities",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotalLiabilities() As System.Nullable(Of Decimal)
		Get
			Return _TotalLiabilities
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotalLiabilities = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotalLiabilities",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotalLiabilities() As System.Nullable(Of Decimal)
		Get
			Return _PerTotalLiabilities
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotalLiabilities = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPLAUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPLAUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _MPLAUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPLAUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPLAUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPLAUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _PerMPLAUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPLAUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPLA1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPLA1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _MPLA1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPLA1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPLA1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPLA1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPLA1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPLA1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPLA3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPLA3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _MPLA3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPLA3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPLA3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPLA3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPLA3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPLA3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPLA6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPLA6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _MPLA6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPLA6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPLA6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPLA6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMPLA6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPLA6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPLA1To3Years",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPLA1To3Years() As System.Nullable(Of Decimal)
		Get
			Return _MPLA1To3Years
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPLA1To3Years = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPLA1To3Years",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPLA1To3Years() As System.Nullable(Of Decimal)
		Get
			Return _PerMPLA1To3Years
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPLA1To3Years = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MPLAOvr3Years",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MPLAOvr3Years() As System.Nullable(Of Decimal)
		Get
			Return _MPLAOvr3Years
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MPLAOvr3Years = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMPLAOvr3Years",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMPLAOvr3Years() As System.Nullable(Of Decimal)
		Get
			Return _PerMPLAOvr3Years
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMPLAOvr3Years = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotLoanAdvances",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotLoanAdvances() As System.Nullable(Of Decimal)
		Get
			Return _TotLoanAdvances
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotLoanAdvances = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotLoanAdvances",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotLoanAdvances() As System.Nullable(Of Decimal)
		Get
			Return _PerTotLoanAdvances
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotLoanAdvances = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CCIUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CCIUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _CCIUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CCIUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCCIUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCCIUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _PerCCIUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCCIUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CCI1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CCI1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _CCI1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CCI1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCCI1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCCI1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _PerCCI1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCCI1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CCI3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CCI3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _CCI3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CCI3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCCI3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCCI3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _PerCCI3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCCI3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CCI6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CCI6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _CCI6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CCI6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCCI6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCCI6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerCCI6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCCI6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CCIOvr12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CCIOvr12Months() As System.Nullable(Of Decimal)
		Get
			Return _CCIOvr12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CCIOvr12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCCIOvr12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCCIOvr12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerCCIOvr12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCCIOvr12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MCCIUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MCCIUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _MCCIUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MCCIUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMCCIUnd1Month",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMCCIUnd1Month() As System.Nullable(Of Decimal)
		Get
			Return _PerMCCIUnd1Month
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMCCIUnd1Month = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MCCI1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MCCI1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _MCCI1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MCCI1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMCCI1To3Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMCCI1To3Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMCCI1To3Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMCCI1To3Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MCCI3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MCCI3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _MCCI3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MCCI3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMCCI3To6Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMCCI3To6Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMCCI3To6Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMCCI3To6Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MCCI6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MCCI6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _MCCI6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MCCI6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMCCI6To12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMCCI6To12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMCCI6To12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMCCI6To12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="MCCIOvr12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property MCCIOvr12Months() As System.Nullable(Of Decimal)
		Get
			Return _MCCIOvr12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_MCCIOvr12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerMCCIOvr12Months",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerMCCIOvr12Months() As System.Nullable(Of Decimal)
		Get
			Return _PerMCCIOvr12Months
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerMCCIOvr12Months = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerformingLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerformingLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerformingLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerformingLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerPerformingLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerPerformingLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerPerformingLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerPerformingLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NPLSubStdLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NPLSubStdLoans() As System.Nullable(Of Decimal)
		Get
			Return _NPLSubStdLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NPLSubStdLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNPLSubStdLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNPLSubStdLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerNPLSubStdLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNPLSubStdLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NPLDoubtLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NPLDoubtLoans() As System.Nullable(Of Decimal)
		Get
			Return _NPLDoubtLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NPLDoubtLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNPLDoubtLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNPLDoubtLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerNPLDoubtLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNPLDoubtLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NPLLostLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NPLLostLoans() As System.Nullable(Of Decimal)
		Get
			Return _NPLLostLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NPLLostLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNPLLostLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNPLLostLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerNPLLostLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNPLLostLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotNonPerfLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotNonPerfLoans() As System.Nullable(Of Decimal)
		Get
			Return _TotNonPerfLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotNonPerfLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotNonPerfLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotNonPerfLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerTotNonPerfLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotNonPerfLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="TotalLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property TotalLoans() As System.Nullable(Of Decimal)
		Get
			Return _TotalLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_TotalLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerTotalLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerTotalLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerTotalLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerTotalLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NPLByTotLnGross",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NPLByTotLnGross() As System.Nullable(Of Decimal)
		Get
			Return _NPLByTotLnGross
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NPLByTotLnGross = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNPLByTotLnGross",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNPLByTotLnGross() As System.Nullable(Of Decimal)
		Get
			Return _PerNPLByTotLnGross
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNPLByTotLnGross = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LLPByTotLnGross",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LLPByTotLnGross() As System.Nullable(Of Decimal)
		Get
			Return _LLPByTotLnGross
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LLPByTotLnGross = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLLPByTotLnGross",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLLPByTotLnGross() As System.Nullable(Of Decimal)
		Get
			Return _PerLLPByTotLnGross
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLLPByTotLnGross = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LLPByNPL",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LLPByNPL() As System.Nullable(Of Decimal)
		Get
			Return _LLPByNPL
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LLPByNPL = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLLPByNPL",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLLPByNPL() As System.Nullable(Of Decimal)
		Get
			Return _PerLLPByNPL
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLLPByNPL = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="NPLByCapReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property NPLByCapReserve() As System.Nullable(Of Decimal)
		Get
			Return _NPLByCapReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_NPLByCapReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerNPLByCapReserve",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerNPLByCapReserve() As System.Nullable(Of Decimal)
		Get
			Return _PerNPLByCapReserve
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerNPLByCapReserve = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LoanYield",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LoanYield() As System.Nullable(Of Decimal)
		Get
			Return _LoanYield
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LoanYield = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLoanYield",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLoanYield() As System.Nullable(Of Decimal)
		Get
			Return _PerLoanYield
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLoanYield = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LoanLossChargeOff",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property LoanLossChargeOff() As System.Nullable(Of Decimal)
		Get
			Return _LoanLossChargeOff
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_LoanLossChargeOff = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerLoanLossChargeOff",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerLoanLossChargeOff() As System.Nullable(Of Decimal)
		Get
			Return _PerLoanLossChargeOff
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerLoanLossChargeOff = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARTier1Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARTier1Capital() As System.Nullable(Of Decimal)
		Get
			Return _CARTier1Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARTier1Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARTier1Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARTier1Capital() As System.Nullable(Of Decimal)
		Get
			Return _PerCARTier1Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARTier1Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARTier2Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARTier2Capital() As System.Nullable(Of Decimal)
		Get
			Return _CARTier2Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARTier2Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARTier2Capital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARTier2Capital() As System.Nullable(Of Decimal)
		Get
			Return _PerCARTier2Capital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARTier2Capital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARAdjCapital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARAdjCapital() As System.Nullable(Of Decimal)
		Get
			Return _CARAdjCapital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARAdjCapital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARAdjCapital",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARAdjCapital() As System.Nullable(Of Decimal)
		Get
			Return _PerCARAdjCapital
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARAdjCapital = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARRiskWeightAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARRiskWeightAsst() As System.Nullable(Of Decimal)
		Get
			Return _CARRiskWeightAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARRiskWeightAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARRiskWeightAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARRiskWeightAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerCARRiskWeightAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARRiskWeightAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARAdjCptlByRisWAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARAdjCptlByRisWAsst() As System.Nullable(Of Decimal)
		Get
			Return _CARAdjCptlByRisWAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARAdjCptlByRisWAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARAdjCptlByRisWAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARAdjCptlByRisWAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerCARAdjCptlByRisWAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARAdjCptlByRisWAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARAdjCptlRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARAdjCptlRatio() As System.Nullable(Of Decimal)
		Get
			Return _CARAdjCptlRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARAdjCptlRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARAdjCptlRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARAdjCptlRatio() As System.Nullable(Of Decimal)
		Get
			Return _PerCARAdjCptlRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARAdjCptlRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARTotFxdAsstByCptl",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARTotFxdAsstByCptl() As System.Nullable(Of Decimal)
		Get
			Return _CARTotFxdAsstByCptl
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARTotFxdAsstByCptl = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARTotFxdAsstByCptl",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARTotFxdAsstByCptl() As System.Nullable(Of Decimal)
		Get
			Return _PerCARTotFxdAsstByCptl
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARTotFxdAsstByCptl = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARTCptlFormRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARTCptlFormRatio() As System.Nullable(Of Decimal)
		Get
			Return _CARTCptlFormRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARTCptlFormRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARTCptlFormRatio",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARTCptlFormRatio() As System.Nullable(Of Decimal)
		Get
			Return _PerCARTCptlFormRatio
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARTCptlFormRatio = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CARTDividPayout",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property CARTDividPayout() As System.Nullable(Of Decimal)
		Get
			Return _CARTDividPayout
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_CARTDividPayout = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerCARTDividPayout",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerCARTDividPayout() As System.Nullable(Of Decimal)
		Get
			Return _PerCARTDividPayout
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerCARTDividPayout = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="EBFundBased",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property EBFundBased() As System.Nullable(Of Decimal)
		Get
			Return _EBFundBased
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_EBFundBased = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerEBFundBased",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerEBFundBased() As System.Nullable(Of Decimal)
		Get
			Return _PerEBFundBased
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerEBFundBased = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="EBForeignExchange",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property EBForeignExchange() As System.Nullable(Of Decimal)
		Get
			Return _EBForeignExchange
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_EBForeignExchange = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerEBForeignExchange",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerEBForeignExchange() As System.Nullable(Of Decimal)
		Get
			Return _PerEBForeignExchange
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerEBForeignExchange = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="EBCommisions",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property EBCommisions() As System.Nullable(Of Decimal)
		Get
			Return _EBCommisions
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_EBCommisions = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerEBCommisions",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerEBCommisions() As System.Nullable(Of Decimal)
		Get
			Return _PerEBCommisions
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerEBCommisions = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="EBFeesOther",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property EBFeesOther() As System.Nullable(Of Decimal)
		Get
			Return _EBFeesOther
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_EBFeesOther = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerEBFeesOther",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerEBFeesOther() As System.Nullable(Of Decimal)
		Get
			Return _PerEBFeesOther
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerEBFeesOther = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SIAvgEmployees",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SIAvgEmployees() As System.Nullable(Of Decimal)
		Get
			Return _SIAvgEmployees
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SIAvgEmployees = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSIAvgEmployees",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSIAvgEmployees() As System.Nullable(Of Decimal)
		Get
			Return _PerSIAvgEmployees
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSIAvgEmployees = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SIAvgStaffCTC",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SIAvgStaffCTC() As System.Nullable(Of Decimal)
		Get
			Return _SIAvgStaffCTC
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SIAvgStaffCTC = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSIAvgStaffCTC",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSIAvgStaffCTC() As System.Nullable(Of Decimal)
		Get
			Return _PerSIAvgStaffCTC
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSIAvgStaffCTC = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SINetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SINetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _SINetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SINetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSINetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSINetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _PerSINetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSINetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SICTCByNetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SICTCByNetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _SICTCByNetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SICTCByNetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSICTCByNetEarnings",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSICTCByNetEarnings() As System.Nullable(Of Decimal)
		Get
			Return _PerSICTCByNetEarnings
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSICTCByNetEarnings = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="SICTCByOpExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property SICTCByOpExpenses() As System.Nullable(Of Decimal)
		Get
			Return _SICTCByOpExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_SICTCByOpExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerSICTCByOpExpenses",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerSICTCByOpExpenses() As System.Nullable(Of Decimal)
		Get
			Return _PerSICTCByOpExpenses
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerSICTCByOpExpenses = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRCAAdjCptWeiAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRCAAdjCptWeiAsst() As System.Nullable(Of Decimal)
		Get
			Return _IRCAAdjCptWeiAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRCAAdjCptWeiAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRCAAdjCptWeiAsst",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRCAAdjCptWeiAsst() As System.Nullable(Of Decimal)
		Get
			Return _PerIRCAAdjCptWeiAsst
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRCAAdjCptWeiAsst = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRCATier1Cpt",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRCATier1Cpt() As System.Nullable(Of Decimal)
		Get
			Return _IRCATier1Cpt
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRCATier1Cpt = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRCATier1Cpt",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRCATier1Cpt() As System.Nullable(Of Decimal)
		Get
			Return _PerIRCATier1Cpt
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRCATier1Cpt = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRANPLByLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRANPLByLoans() As System.Nullable(Of Decimal)
		Get
			Return _IRANPLByLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRANPLByLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRANPLByLoans",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRANPLByLoans() As System.Nullable(Of Decimal)
		Get
			Return _PerIRANPLByLoans
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRANPLByLoans = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRALLProvByLn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRALLProvByLn() As System.Nullable(Of Decimal)
		Get
			Return _IRALLProvByLn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRALLProvByLn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRALLProvByLn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRALLProvByLn() As System.Nullable(Of Decimal)
		Get
			Return _PerIRALLProvByLn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRALLProvByLn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLLProvByNPLn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLLProvByNPLn() As System.Nullable(Of Decimal)
		Get
			Return _IRLLProvByNPLn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLLProvByNPLn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLLProvByNPLn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLLProvByNPLn() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLLProvByNPLn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLLProvByNPLn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLLAByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLLAByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _IRLLAByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLLAByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLLAByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLLAByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLLAByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLLAByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLTotLnBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLTotLnBy() As System.Nullable(Of Decimal)
		Get
			Return _IRLTotLnBy
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLTotLnBy = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLTotLnBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLTotLnBy() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLTotLnBy
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLTotLnBy = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLDDByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLDDByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _IRLDDByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLDDByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLDDByTotDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLDDByTotDep() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLDDByTotDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLDDByTotDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLSaveDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLSaveDep() As System.Nullable(Of Decimal)
		Get
			Return _IRLSaveDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLSaveDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLSaveDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLSaveDep() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLSaveDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLSaveDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLTimeDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLTimeDep() As System.Nullable(Of Decimal)
		Get
			Return _IRLTimeDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLTimeDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLTimeDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLTimeDep() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLTimeDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLTimeDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLPubSecDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLPubSecDep() As System.Nullable(Of Decimal)
		Get
			Return _IRLPubSecDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLPubSecDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLPubSecDep",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLPubSecDep() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLPubSecDep
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLPubSecDep = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLCBNLR",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLCBNLR() As System.Nullable(Of Decimal)
		Get
			Return _IRLCBNLR
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLCBNLR = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLCBNLR",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLCBNLR() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLCBNLR
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLCBNLR = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IRLCBNCRes",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IRLCBNCRes() As System.Nullable(Of Decimal)
		Get
			Return _IRLCBNCRes
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IRLCBNCRes = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIRLCBNCRes",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIRLCBNCRes() As System.Nullable(Of Decimal)
		Get
			Return _PerIRLCBNCRes
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIRLCBNCRes = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPROE",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPROE() As System.Nullable(Of Decimal)
		Get
			Return _IREPROE
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPROE = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPROE",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPROE() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPROE
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPROE = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPROA",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPROA() As System.Nullable(Of Decimal)
		Get
			Return _IREPROA
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPROA = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPROA",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPROA() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPROA
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPROA = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPNIM",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPNIM() As System.Nullable(Of Decimal)
		Get
			Return _IREPNIM
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPNIM = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPNIM",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPNIM() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPNIM
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPNIM = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPOpExp",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPOpExp() As System.Nullable(Of Decimal)
		Get
			Return _IREPOpExp
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPOpExp = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPOpExp",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPOpExp() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPOpExp
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPOpExp = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPGrossEarn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPGrossEarn() As System.Nullable(Of Decimal)
		Get
			Return _IREPGrossEarn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPGrossEarn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPGrossEarn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPGrossEarn() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPGrossEarn
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPGrossEarn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPStaffCTC",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPStaffCTC() As System.Nullable(Of Decimal)
		Get
			Return _IREPStaffCTC
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPStaffCTC = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPStaffCTC",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPStaffCTC() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPStaffCTC
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPStaffCTC = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="IREPEarnPerShare",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property IREPEarnPerShare() As System.Nullable(Of Decimal)
		Get
			Return _IREPEarnPerShare
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_IREPEarnPerShare = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerIREPEarnPerShare",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerIREPEarnPerShare() As System.Nullable(Of Decimal)
		Get
			Return _PerIREPEarnPerShare
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerIREPEarnPerShare = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRCaptAdeq",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRCaptAdeq() As System.Nullable(Of Decimal)
		Get
			Return _BRCaptAdeq
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRCaptAdeq = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRCaptAdeq",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRCaptAdeq() As System.Nullable(Of Decimal)
		Get
			Return _PerBRCaptAdeq
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRCaptAdeq = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRAsstQuty",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRAsstQuty() As System.Nullable(Of Decimal)
		Get
			Return _BRAsstQuty
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRAsstQuty = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRAsstQuty",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRAsstQuty() As System.Nullable(Of Decimal)
		Get
			Return _PerBRAsstQuty
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRAsstQuty = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRLiquidity",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRLiquidity() As System.Nullable(Of Decimal)
		Get
			Return _BRLiquidity
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRLiquidity = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRLiquidity",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRLiquidity() As System.Nullable(Of Decimal)
		Get
			Return _PerBRLiquidity
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRLiquidity = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRProfitability",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRProfitability() As System.Nullable(Of Decimal)
		Get
			Return _BRProfitability
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRProfitability = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRProfitability",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRProfitability() As System.Nullable(Of Decimal)
		Get
			Return _PerBRProfitability
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRProfitability = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRContLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRContLiab() As System.Nullable(Of Decimal)
		Get
			Return _BRContLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRContLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRContLiab",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRContLiab() As System.Nullable(Of Decimal)
		Get
			Return _PerBRContLiab
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRContLiab = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRQuantScore",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRQuantScore() As System.Nullable(Of Decimal)
		Get
			Return _BRQuantScore
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRQuantScore = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRQuantScore",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRQuantScore() As System.Nullable(Of Decimal)
		Get
			Return _PerBRQuantScore
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRQuantScore = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRMngQuality",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRMngQuality() As System.Nullable(Of Decimal)
		Get
			Return _BRMngQuality
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRMngQuality = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRMngQuality",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRMngQuality() As System.Nullable(Of Decimal)
		Get
			Return _PerBRMngQuality
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRMngQuality = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRPubConf",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRPubConf() As System.Nullable(Of Decimal)
		Get
			Return _BRPubConf
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRPubConf = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRPubConf",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRPubConf() As System.Nullable(Of Decimal)
		Get
			Return _PerBRPubConf
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRPubConf = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRMrktDom",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRMrktDom() As System.Nullable(Of Decimal)
		Get
			Return _BRMrktDom
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRMrktDom = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRMrktDom",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRMrktDom() As System.Nullable(Of Decimal)
		Get
			Return _PerBRMrktDom
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRMrktDom = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRQltyOfFin",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRQltyOfFin() As System.Nullable(Of Decimal)
		Get
			Return _BRQltyOfFin
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRQltyOfFin = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRQltyOfFin",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRQltyOfFin() As System.Nullable(Of Decimal)
		Get
			Return _PerBRQltyOfFin
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRQltyOfFin = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRExRating",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRExRating() As System.Nullable(Of Decimal)
		Get
			Return _BRExRating
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRExRating = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRExRating",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRExRating() As System.Nullable(Of Decimal)
		Get
			Return _PerBRExRating
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRExRating = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRStPrBeh",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRStPrBeh() As System.Nullable(Of Decimal)
		Get
			Return _BRStPrBeh
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRStPrBeh = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRStPrBeh",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRStPrBeh() As System.Nullable(Of Decimal)
		Get
			Return _PerBRStPrBeh
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRStPrBeh = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRQltyScore",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRQltyScore() As System.Nullable(Of Decimal)
		Get
			Return _BRQltyScore
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRQltyScore = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRQltyScore",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRQltyScore() As System.Nullable(Of Decimal)
		Get
			Return _PerBRQltyScore
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRQltyScore = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="BRRating",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property BRRating() As System.Nullable(Of Decimal)
		Get
			Return _BRRating
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_BRRating = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="PerBRRating",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Decimal,ColumnSize:=17,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=18,NumericScale:=2,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="decimal",DataTypeName:=Nothing,DataType:=GetType(Decimal))> _
	Public Overridable Property PerBRRating() As System.Nullable(Of Decimal)
		Get
			Return _PerBRRating
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			_PerBRRating = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CreatedBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		Get
			Return _CreatedBy
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_CreatedBy = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="CreatedOn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
	Public Overridable Property CreatedOn() As System.Nullable(Of Date)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_CreatedOn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LastModifiedBy",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.Int32,ColumnSize:=4,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int",DataTypeName:=Nothing,DataType:=GetType(Integer))> _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		Get
			Return _LastModifiedBy
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			_LastModifiedBy = value
		End Set
	End Property

	<AdDbColumnInfoAttribute( ColumnName:="LastModifiedOn",ColumnDescription:="",ColumnOrdinal:=0,DbType:=System.Data.DbType.DateTime,ColumnSize:=8,IsUnique:=False,IsKey:=False,IsPrimaryKey:=False,IsForeignKey:=False,FkTableName:=Nothing,FkColumnName:=Nothing,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,IsReadOnly:=False,HasDefaultValue:=False,DefaultValue:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime",DataTypeName:=Nothing,DataType:=GetType(Date))> _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
		Get
			Return _LastModifiedOn
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			_LastModifiedOn = value
		End Set
	End Property

#End Region  ' Model Accessors
	
	End Class
End Namespace
