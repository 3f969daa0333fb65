Imports System.Data.Common
Imports System.Text
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
Partial Public Class psd_SSAnalysisDalc

    ''' <summary>
    ''' Inserts record into psd_SSAnalysis table.
    ''' </summary>
    Public Shared Sub Insert(ByVal psd_ssanalysis As psd_SSAnalysis, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef SSAnalysisId As Integer)

        ' Insert writes one psd_SSAnalysis object as a single row. Every amount, percentage, ratio
        ' and score is written exactly as the object holds it: this method computes nothing,
        ' checks no totals and compares no values. Every property left as Nothing becomes SQL
        ' NULL. The identity of the new row is returned through SSAnalysisId, and only after the
        ' statement succeeds. db shapes the parameter names and the command text, and when no
        ' transaction is passed it also supplies the connection.
        Dim db As Database

        ' Only Nothing and the empty string select the default name. A name made only of spaces is
        ' not empty, so it is passed to CreateDatabase unchanged and has to match a configured
        ' entry as it stands.
        If String.IsNullOrEmpty(connectionStringName) Then
            ' The default comes from ConfigManager.ConnectionStringName, so callers that pass no
            ' name all write to the same configured database.
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            ' The name must match an entry in the application's connection string configuration.
            ' An unknown name makes CreateDatabase throw here, before any SQL text is built, so no
            ' row is written and SSAnalysisId is not touched. When a transaction is also passed,
            ' this name should point at the same database as the transaction's connection. The
            ' command executes on the transaction's connection, while db still decides the
            ' provider and the parameter prefix.
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' cmd is declared before the Try so that the Finally block can reach cmd.Connection. It is
        ' assigned from GetSqlStringCommand before the Try begins, so whenever Finally runs, cmd
        ' already holds a command. A failure while the text or the parameters are being built
        ' leaves the method before the Try is entered, and in that case the Finally block does not
        ' run at all.
        Dim cmd As DbCommand
        ' temp carries each value into AddInParameter. It holds either the property's value, boxed
        ' as an Object, or DBNull.Value. Reusing one variable works because each parameter keeps
        ' the object it was given, and assigning a new value to temp afterwards does not change
        ' parameters that are already added.
        Dim temp As [Object]
        ' The text is rebuilt on every call. It depends only on the provider's parameter prefix,
        ' so it is identical for every call made against the same kind of database.
        Dim sb As New StringBuilder

        ' The column list and the values list are paired by position, so a column added, removed
        ' or moved in one list has to change in the same place in the other. Both lists currently
        ' hold 414 entries: BankId, AnalysisDate, 204 value and Per pairs, and the four audit
        ' columns.
        sb.Append("insert into psd_SSAnalysis(")
        ' The table's identity column is left out so that the server assigns it; that value is
        ' what comes back as SSAnalysisId. The square brackets quote each name, and names such as
        ' [Time_] and [Check_] must keep their trailing underscores because they are spelled that
        ' way in this column list and in the parameters below.
        sb.Append("[BankId], [AnalysisDate], [CashEquivalent], [PerCashEquivalent], [Bills], [PerBills], [QuotedInvestments], [PerQuotedInvestments], [LiquidAssets], [PerLiquidAssets], [BalNigerianBank], [PerBalNigerianBank], [BalOutNigerianBank], [PerBalOutNigerianBank], [BalOtherFls], [PerBalOtherFls], [ProvNonPref], [PerProvNonPref], [Totalbalance], [PerTotalbalance], [DirectLoanAdvGross], [PerDirectLoanAdvGross], [CummLnLossProv], [PerCummLnLossProv], [DirectLnAdvNet], [PerDirectLnAdvNet], [AdvUndFinLeaseNet], [PerAdvUndFinLeaseNet], [TotalLoanNet], [PerTotalLoanNet], [IntRecvAccInc], [PerIntRecvAccInc], [OthFacilities], [PerOthFacilities], [PrePayments], [PerPrePayments], [IntPaidAdv], [PerIntPaidAdv], [OthAccRecv], [PerOthAccRecv], [ProvDoubtAcc], [PerProvDoubtAcc], [TotalOthAssets], [PerTotalOthAssets], [RestrictFunds], [PerRestrictFunds], [UndConsSubAssoc], [PerUndConsSubAssoc], [OthLngTrmInvst], [PerOthLngTrmInvst], [TotOthLngTrmAssets], [PerTotOthLngTrmAssets], [FxdAsstOpLease], [PerFxdAsstOpLease], [PPEForOwn], [PerPPEForOwn], [GwillOthIntAsst], [PerGwillOthIntAsst], [TotFxdAsstIntan], [PerTotFxdAsstIntan], [TotalAssets], [PerTotalAssets], [AccDirCrSubAsst], [PerAccDirCrSubAsst], [GrntIndemnitiesAsst], [PerGrntIndemnitiesAsst], [OthContingentAsst], [PerOthContingentAsst], [TotContingentAsst], [PerTotContingentAsst], [TotAsstContingent], [PerTotAsstContingent], [ShareCapital], [PerShareCapital], [SharePremimum], [PerSharePremimum], [StatReserve], [PerStatReserve], [ExDiffReserve], [PerExDiffReserve], [DepForShares], [PerDepForShares], [ReserveForBonus], [PerReserveForBonus], [ReserveForGeneral], [PerReserveForGeneral], [Tier1Capital], [PerTier1Capital], [RevalueSurplus], [PerRevalueSurplus], [RedeemShare], [PerRedeemShare], [OthLngTrmLiab], [PerOthLngTrmLiab], [Tier2Capital], [PerTier2Capital], [DmndCurrAcc], [PerDmndCurrAcc], [SavingAccount], [PerSavingAccount], [Time_], [PerTime], [InterBankTakings], [PerInterBankTakings], [CustFxBalance], [PerCustFxBalance], [TotDepLiab], [PerTotDepLiab], [AccrRebates], [PerAccrRebates], [UnEarnIntDisc], [PerUnEarnIntDisc], [ProvForContigen], [PerProvForContigen], [TaxPayable], [PerTaxPayable], [DividendPayable], [PerDividendPayable], [OthAccPayable], [PerOthAccPayable], [TotOthLiab], [PerTotOthLiab], [TotCapLiab], [PerTotCapLiab], [AccDirCrSubCont], [PerAccDirCrSubCont], [GrntIndemnitiesCont], [PerGrntIndemnitiesCont], [OthContingents], [PerOthContingents], [TotContLiab], [PerTotContLiab], [TotCapLiabCont], [PerTotCapLiabCont], [Check_], [PerCheck_], [INCSTIntIncome], [PerINCSTIntIncome], [INCSTIntExpenses], [PerINCSTIntExpenses], [NetIntMarginB4LL], [PerNetIntMarginB4LL], [LnLossExpRecov], [PerLnLossExpRecov], [NetIntMarginAfterLL], [PerNetIntMarginAfterLL], [INCSTFrgnExchange], [PerINCSTFrgnExchange], [INCSTCommissions], [PerINCSTCommissions], [INCSTFeesOthIncome], [PerINCSTFeesOthIncome], [NetEarnings], [PerNetEarnings], [INCSTStaffCost], [PerINCSTStaffCost], [INCSTDepExpenses], [PerINCSTDepExpenses], [INCSTOthOpExpenses], [PerINCSTOthOpExpenses], [OperExpenses], [PerOperExpenses], [ProfitB4UnusualTax], [PerProfitB4UnusualTax], [INCSTUnusualIncome], [PerINCSTUnusualIncome], [INCSTUnusualExp], [PerINCSTUnusualExp], [ProfitB4TaxAfUsuItem], [PerProfitB4TaxAfUsuItem], [INCSTTaxExpenses], [PerINCSTTaxExpenses], [INCSTProfitAftTax], [PerINCSTProfitAftTax], [INCSTStatResv], [PerINCSTStatResv], [INCSTDebRedReserve], [PerINCSTDebRedReserve], [INCSTPropDividend], [PerINCSTPropDividend], [INCSTScripIssues], [PerINCSTScripIssues], [INCSTBonusIssue], [PerINCSTBonusIssue], [INCSTRetainedProfit], [PerINCSTRetainedProfit], [INCSTRetainedProfitBF], [PerINCSTRetainedProfitBF], [INCSTRetainedProfitCF], [PerINCSTRetainedProfitCF], [INCSTCheck], [PerINCSTCheck], [INCSTGrossEarnings], [PerINCSTGrossEarnings], [PRNetIntMargin], [PerPRNetIntMargin], [PRLLExpByIntInc], [PerPRLLExpByIntInc], [PROpExpByNetEarnings], [PerPROpExpByNetEarnings], [PRReturnOnAssets], [PerPRReturnOnAssets], [PRReturnOnEquity], [PerPRReturnOnEquity], [PRNetIntIncByTotLnNet], [PerPRNetIntIncByTotLnNet], [PRBreakEvenYield], [PerPRBreakEvenYield], [PRGrossEarnAsstYield], [PerPRGrossEarnAsstYield], [PROthIncByAdjOpInc], [PerPROthIncByAdjOpInc], [PRIntExpByTotLnNet], [PerPRIntExpByTotLnNet], [LRTotLnByTotAsstCont], [PerLRTotLnByTotAsstCont], [LRTotLnByTotDepLiab], [PerLRTotLnByTotDepLiab], [LRBalByTotDepLiab], [PerLRBalByTotDepLiab], [LRDmndDepByTotDep], [PerLRDmndDepByTotDep], [LRSavDepByTotDep], [PerLRSavDepByTotDep], [LRTimeDepByTotDep], [PerLRTimeDepByTotDep], [LRFrgnBBalByTotDep], [PerLRFrgnBBalByTotDep], [LRCustFxdBalByTotDep], [PerLRCustFxdBalByTotDep], [LRLiquidRatio], [PerLRLiquidRatio], [LRFundingRatio], [PerLRFundingRatio], [LRLrgLiabDependence], [PerLRLrgLiabDependence], [MPDLUnd1Month], [PerMPDLUnd1Month], [MPDL1To3Months], [PerMPDL1To3Months], [MPDL3To6Months], [PerMPDL3To6Months], [MPDL6To12Months], [PerMPDL6To12Months], [MPDLOvr12Months], [PerMPDLOvr12Months], [TotalLiabilities], [PerTotalLiabilities], [MPLAUnd1Month], [PerMPLAUnd1Month], [MPLA1To3Months], [PerMPLA1To3Months], [MPLA3To6Months], [PerMPLA3To6Months], [MPLA6To12Months], [PerMPLA6To12Months], [MPLA1To3Years], [PerMPLA1To3Years], [MPLAOvr3Years], [PerMPLAOvr3Years], [TotLoanAdvances], [PerTotLoanAdvances], [CCIUnd1Month], [PerCCIUnd1Month], [CCI1To3Months], [PerCCI1To3Months], [CCI3To6Months], [PerCCI3To6Months], [CCI6To12Months], [PerCCI6To12Months], [CCIOvr12Months], [PerCCIOvr12Months], [MCCIUnd1Month], [PerMCCIUnd1Month], [MCCI1To3Months], [PerMCCI1To3Months], [MCCI3To6Months], [PerMCCI3To6Months], [MCCI6To12Months], [PerMCCI6To12Months], [MCCIOvr12Months], [PerMCCIOvr12Months], [PerformingLoans], [PerPerformingLoans], [NPLSubStdLoans], [PerNPLSubStdLoans], [NPLDoubtLoans], [PerNPLDoubtLoans], [NPLLostLoans], [PerNPLLostLoans], [TotNonPerfLoans], [PerTotNonPerfLoans], [TotalLoans], [PerTotalLoans], [NPLByTotLnGross], [PerNPLByTotLnGross], [LLPByTotLnGross], [PerLLPByTotLnGross], [LLPByNPL], [PerLLPByNPL], [NPLByCapReserve], [PerNPLByCapReserve], [LoanYield], [PerLoanYield], [LoanLossChargeOff], [PerLoanLossChargeOff], [CARTier1Capital], [PerCARTier1Capital], [CARTier2Capital], [PerCARTier2Capital], [CARAdjCapital], [PerCARAdjCapital], [CARRiskWeightAsst], [PerCARRiskWeightAsst], [CARAdjCptlByRisWAsst], [PerCARAdjCptlByRisWAsst], [CARAdjCptlRatio], [PerCARAdjCptlRatio], [CARTotFxdAsstByCptl], [PerCARTotFxdAsstByCptl], [CARTCptlFormRatio], [PerCARTCptlFormRatio], [CARTDividPayout], [PerCARTDividPayout], [EBFundBased], [PerEBFundBased], [EBForeignExchange], [PerEBForeignExchange], [EBCommisions], [PerEBCommisions], [EBFeesOther], [PerEBFeesOther], [SIAvgEmployees], [PerSIAvgEmployees], [SIAvgStaffCTC], [PerSIAvgStaffCTC], [SINetEarnings], [PerSINetEarnings], [SICTCByNetEarnings], [PerSICTCByNetEarnings], [SICTCByOpExpenses], [PerSICTCByOpExpenses], [IRCAAdjCptWeiAsst], [PerIRCAAdjCptWeiAsst], [IRCATier1Cpt], [PerIRCATier1Cpt], [IRANPLByLoans], [PerIRANPLByLoans], [IRALLProvByLn], [PerIRALLProvByLn], [IRLLProvByNPLn], [PerIRLLProvByNPLn], [IRLLAByTotDep], [PerIRLLAByTotDep], [IRLTotLnBy], [PerIRLTotLnBy], [IRLDDByTotDep], [PerIRLDDByTotDep], [IRLSaveDep], [PerIRLSaveDep], [IRLTimeDep], [PerIRLTimeDep], [IRLPubSecDep], [PerIRLPubSecDep], [IRLCBNLR], [PerIRLCBNLR], [IRLCBNCRes], [PerIRLCBNCRes], [IREPROE], [PerIREPROE], [IREPROA], [PerIREPROA], [IREPNIM], [PerIREPNIM], [IREPOpExp], [PerIREPOpExp], [IREPGrossEarn], [PerIREPGrossEarn], [IREPStaffCTC], [PerIREPStaffCTC], [IREPEarnPerShare], [PerIREPEarnPerShare], [BRCaptAdeq], [PerBRCaptAdeq], [BRAsstQuty], [PerBRAsstQuty], [BRLiquidity], [PerBRLiquidity], [BRProfitability], [PerBRProfitability], [BRContLiab], [PerBRContLiab], [BRQuantScore], [PerBRQuantScore], [BRMngQuality], [PerBRMngQuality], [BRPubConf], [PerBRPubConf], [BRMrktDom], [PerBRMrktDom], [BRQltyOfFin], [PerBRQltyOfFin], [BRExRating], [PerBRExRating], [BRStPrBeh], [PerBRStPrBeh], [BRQltyScore], [PerBRQltyScore], [BRRating], [PerBRRating], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        ' A missing or extra placeholder after this point makes the server reject the statement
        ' because the column and value counts differ. Nothing is inserted in that case.
        sb.Append(") values( ")
        ' BuildParameterName adds the provider's parameter marker to each name, which is "@" for
        ' SQL Server, giving "@BankId" here. The first placeholder has no leading comma and every
        ' later one starts with ",", so a new entry anywhere but first needs ",{0}".
        sb.AppendFormat("{0}", db.BuildParameterName("BankId"))
        ' AnalysisDate is entry 2 of the values list, matching [AnalysisDate] as the second
        ' column. With the "@" marker the text so far reads "values( @BankId,@AnalysisDate". The
        ' space written after the opening parenthesis therefore sits only before the first
        ' placeholder and changes nothing in the statement.
        sb.AppendFormat(",{0}", db.BuildParameterName("AnalysisDate"))
        ' CashEquivalent opens the 204 value and Per pairs at entry 3. Counting CashEquivalent as
        ' pair 1, pair k sits at entries 2k+1 and 2k+2 in both lists. That gives a quick check
        ' after any edit: pair 204, BRRating and PerBRRating, has to land at entries 409 and 410,
        ' which leaves 411 to 414 for the audit columns.
        sb.AppendFormat(",{0}", db.BuildParameterName("CashEquivalent"))
        ' Every Per placeholder directly follows its amount, just as [PerCashEquivalent] directly
        ' follows [CashEquivalent] in the column list; here that is entry 4. If only the Per entry
        ' were moved in one list, the two values would trade columns, and nothing in this method
        ' would notice, since both are bound as Decimal.
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCashEquivalent"))
        sb.AppendFormat(",{0}", db.BuildParameterName("Bills"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBills"))
        sb.AppendFormat(",{0}", db.BuildParameterName("QuotedInvestments"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerQuotedInvestments"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LiquidAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLiquidAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BalNigerianBank"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBalNigerianBank"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BalOutNigerianBank"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBalOutNigerianBank"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BalOtherFls"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBalOtherFls"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ProvNonPref"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerProvNonPref"))
        ' Totalbalance is entry 19, pair 9. It is spelled with a lower-case b in the column list,
        ' in this placeholder and in its parameter block, and those three spellings have to stay
        ' together.
        sb.AppendFormat(",{0}", db.BuildParameterName("Totalbalance"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotalbalance"))
        sb.AppendFormat(",{0}", db.BuildParameterName("DirectLoanAdvGross"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerDirectLoanAdvGross"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CummLnLossProv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCummLnLossProv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("DirectLnAdvNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerDirectLnAdvNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("AdvUndFinLeaseNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerAdvUndFinLeaseNet"))
        ' TotalLoanNet is entry 29, pair 14. It is a separate column from TotalLoans and
        ' TotLoanAdvances further on. The three names are similar, but each carries its own value
        ' read from its own property.
        sb.AppendFormat(",{0}", db.BuildParameterName("TotalLoanNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotalLoanNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IntRecvAccInc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIntRecvAccInc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthFacilities"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthFacilities"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PrePayments"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPrePayments"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IntPaidAdv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIntPaidAdv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthAccRecv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthAccRecv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ProvDoubtAcc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerProvDoubtAcc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotalOthAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotalOthAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("RestrictFunds"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerRestrictFunds"))
        sb.AppendFormat(",{0}", db.BuildParameterName("UndConsSubAssoc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerUndConsSubAssoc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthLngTrmInvst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthLngTrmInvst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotOthLngTrmAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotOthLngTrmAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("FxdAsstOpLease"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerFxdAsstOpLease"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PPEForOwn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPPEForOwn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("GwillOthIntAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerGwillOthIntAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotFxdAsstIntan"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotFxdAsstIntan"))
        ' TotalAssets is entry 61, pair 30, and [TotalAssets] holds the same position in the
        ' column list. Counts taken from either list should agree at every such checkpoint.
        sb.AppendFormat(",{0}", db.BuildParameterName("TotalAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotalAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("AccDirCrSubAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerAccDirCrSubAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("GrntIndemnitiesAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerGrntIndemnitiesAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthContingentAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthContingentAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotContingentAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotContingentAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotAsstContingent"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotAsstContingent"))
        ' ShareCapital is entry 73, pair 36. It starts a run of pairs that ends with
        ' PerTier2Capital at entry 96.
        sb.AppendFormat(",{0}", db.BuildParameterName("ShareCapital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerShareCapital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("SharePremimum"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSharePremimum"))
        sb.AppendFormat(",{0}", db.BuildParameterName("StatReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerStatReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ExDiffReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerExDiffReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("DepForShares"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerDepForShares"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ReserveForBonus"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerReserveForBonus"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ReserveForGeneral"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerReserveForGeneral"))
        sb.AppendFormat(",{0}", db.BuildParameterName("Tier1Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTier1Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("RevalueSurplus"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerRevalueSurplus"))
        sb.AppendFormat(",{0}", db.BuildParameterName("RedeemShare"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerRedeemShare"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthLngTrmLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthLngTrmLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("Tier2Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTier2Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("DmndCurrAcc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerDmndCurrAcc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("SavingAccount"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSavingAccount"))
        ' Time_ is entry 101 and PerTime is entry 102. The insert pairs placeholders with columns
        ' by position, so a placeholder name could in principle differ from its column's name.
        ' Every placeholder here repeats its column's name exactly, irregular spellings included,
        ' and that keeps the two lists easy to compare.
        sb.AppendFormat(",{0}", db.BuildParameterName("Time_"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTime"))
        sb.AppendFormat(",{0}", db.BuildParameterName("InterBankTakings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerInterBankTakings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CustFxBalance"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCustFxBalance"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotDepLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotDepLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("AccrRebates"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerAccrRebates"))
        sb.AppendFormat(",{0}", db.BuildParameterName("UnEarnIntDisc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerUnEarnIntDisc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ProvForContigen"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerProvForContigen"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TaxPayable"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTaxPayable"))
        sb.AppendFormat(",{0}", db.BuildParameterName("DividendPayable"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerDividendPayable"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthAccPayable"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthAccPayable"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotOthLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotOthLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotCapLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotCapLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("AccDirCrSubCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerAccDirCrSubCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("GrntIndemnitiesCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerGrntIndemnitiesCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OthContingents"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOthContingents"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotContLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotContLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotCapLiabCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotCapLiabCont"))
        ' Check_ is entry 135 and PerCheck_ is entry 136. For SQL Server, BuildParameterName turns
        ' them into "@Check_" and "@PerCheck_".
        sb.AppendFormat(",{0}", db.BuildParameterName("Check_"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCheck_"))
        ' INCSTIntIncome starts a run of 29 pairs, entries 137 to 194, that ends with
        ' PerINCSTGrossEarnings. Names without the INCST prefix, such as NetIntMarginB4LL,
        ' ProfitB4UnusualTax and NetEarnings, are part of the same run.
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTIntIncome"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTIntIncome"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTIntExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTIntExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NetIntMarginB4LL"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNetIntMarginB4LL"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LnLossExpRecov"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLnLossExpRecov"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NetIntMarginAfterLL"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNetIntMarginAfterLL"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTFrgnExchange"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTFrgnExchange"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTCommissions"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTCommissions"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTFeesOthIncome"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTFeesOthIncome"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTStaffCost"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTStaffCost"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTDepExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTDepExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTOthOpExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTOthOpExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("OperExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerOperExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ProfitB4UnusualTax"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerProfitB4UnusualTax"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTUnusualIncome"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTUnusualIncome"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTUnusualExp"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTUnusualExp"))
        sb.AppendFormat(",{0}", db.BuildParameterName("ProfitB4TaxAfUsuItem"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerProfitB4TaxAfUsuItem"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTTaxExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTTaxExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTProfitAftTax"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTProfitAftTax"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTStatResv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTStatResv"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTDebRedReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTDebRedReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTPropDividend"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTPropDividend"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTScripIssues"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTScripIssues"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTBonusIssue"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTBonusIssue"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTRetainedProfit"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTRetainedProfit"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTRetainedProfitBF"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTRetainedProfitBF"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTRetainedProfitCF"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTRetainedProfitCF"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTCheck"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTCheck"))
        sb.AppendFormat(",{0}", db.BuildParameterName("INCSTGrossEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerINCSTGrossEarnings"))
        ' The PR-prefixed run has 10 pairs, entries 195 to 214, from PRNetIntMargin to
        ' PerPRIntExpByTotLnNet.
        sb.AppendFormat(",{0}", db.BuildParameterName("PRNetIntMargin"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRNetIntMargin"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRLLExpByIntInc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRLLExpByIntInc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PROpExpByNetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPROpExpByNetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRReturnOnAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRReturnOnAssets"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRReturnOnEquity"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRReturnOnEquity"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRNetIntIncByTotLnNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRNetIntIncByTotLnNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRBreakEvenYield"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRBreakEvenYield"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRGrossEarnAsstYield"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRGrossEarnAsstYield"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PROthIncByAdjOpInc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPROthIncByAdjOpInc"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PRIntExpByTotLnNet"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPRIntExpByTotLnNet"))
        ' The LR-prefixed run has 11 pairs, entries 215 to 236, and ends with
        ' PerLRLrgLiabDependence.
        sb.AppendFormat(",{0}", db.BuildParameterName("LRTotLnByTotAsstCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRTotLnByTotAsstCont"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRTotLnByTotDepLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRTotLnByTotDepLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRBalByTotDepLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRBalByTotDepLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRDmndDepByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRDmndDepByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRSavDepByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRSavDepByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRTimeDepByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRTimeDepByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRFrgnBBalByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRFrgnBBalByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRCustFxdBalByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRCustFxdBalByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRLiquidRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRLiquidRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRFundingRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRFundingRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LRLrgLiabDependence"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLRLrgLiabDependence"))
        ' The MPDL run covers entries 237 to 246: five pairs, from MPDLUnd1Month to
        ' PerMPDLOvr12Months.
        sb.AppendFormat(",{0}", db.BuildParameterName("MPDLUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPDLUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPDL1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPDL1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPDL3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPDL3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPDL6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPDL6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPDLOvr12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPDLOvr12Months"))
        ' TotalLiabilities and PerTotalLiabilities are entries 247 and 248, between the MPDL and
        ' MPLA runs.
        sb.AppendFormat(",{0}", db.BuildParameterName("TotalLiabilities"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotalLiabilities"))
        ' The MPLA run covers entries 249 to 260, which is six pairs, one more than the MPDL run
        ' before it.
        sb.AppendFormat(",{0}", db.BuildParameterName("MPLAUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPLAUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPLA1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPLA1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPLA3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPLA3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPLA6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPLA6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPLA1To3Years"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPLA1To3Years"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MPLAOvr3Years"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMPLAOvr3Years"))
        ' TotLoanAdvances and its Per value are entries 261 and 262.
        sb.AppendFormat(",{0}", db.BuildParameterName("TotLoanAdvances"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotLoanAdvances"))
        ' The CCI run covers entries 263 to 272, five pairs from CCIUnd1Month to
        ' PerCCIOvr12Months.
        sb.AppendFormat(",{0}", db.BuildParameterName("CCIUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCCIUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CCI1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCCI1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CCI3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCCI3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CCI6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCCI6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CCIOvr12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCCIOvr12Months"))
        ' MCCIUnd1Month is entry 273, ten entries after CCIUnd1Month at 263. The same ten-entry
        ' offset holds for every suffix in the two runs, so the MCCI run ends at entry 282.
        sb.AppendFormat(",{0}", db.BuildParameterName("MCCIUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMCCIUnd1Month"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MCCI1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMCCI1To3Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MCCI3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMCCI3To6Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MCCI6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMCCI6To12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("MCCIOvr12Months"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerMCCIOvr12Months"))
        ' PerformingLoans is entry 283 and PerPerformingLoans is entry 284. The doubled Per in the
        ' second name is what the column list holds, so it has to stay that way.
        sb.AppendFormat(",{0}", db.BuildParameterName("PerformingLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerPerformingLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NPLSubStdLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNPLSubStdLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NPLDoubtLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNPLDoubtLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NPLLostLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNPLLostLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("TotNonPerfLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotNonPerfLoans"))
        ' TotalLoans and PerTotalLoans are entries 293 and 294. They close the run of loan amounts
        ' that starts with PerformingLoans.
        sb.AppendFormat(",{0}", db.BuildParameterName("TotalLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerTotalLoans"))
        ' NPLByTotLnGross at entry 295 begins six pairs that run to PerLoanLossChargeOff at entry
        ' 306.
        sb.AppendFormat(",{0}", db.BuildParameterName("NPLByTotLnGross"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNPLByTotLnGross"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LLPByTotLnGross"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLLPByTotLnGross"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LLPByNPL"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLLPByNPL"))
        sb.AppendFormat(",{0}", db.BuildParameterName("NPLByCapReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerNPLByCapReserve"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LoanYield"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLoanYield"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LoanLossChargeOff"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerLoanLossChargeOff"))
        ' The CAR run has 9 pairs, entries 307 to 324. CARTCptlFormRatio and CARTDividPayout start
        ' with CART rather than CAR, and they are used exactly so in all three places.
        sb.AppendFormat(",{0}", db.BuildParameterName("CARTier1Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARTier1Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARTier2Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARTier2Capital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARAdjCapital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARAdjCapital"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARRiskWeightAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARRiskWeightAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARAdjCptlByRisWAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARAdjCptlByRisWAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARAdjCptlRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARAdjCptlRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARTotFxdAsstByCptl"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARTotFxdAsstByCptl"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARTCptlFormRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARTCptlFormRatio"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CARTDividPayout"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerCARTDividPayout"))
        ' The EB run has 4 pairs, entries 325 to 332.
        sb.AppendFormat(",{0}", db.BuildParameterName("EBFundBased"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerEBFundBased"))
        sb.AppendFormat(",{0}", db.BuildParameterName("EBForeignExchange"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerEBForeignExchange"))
        sb.AppendFormat(",{0}", db.BuildParameterName("EBCommisions"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerEBCommisions"))
        sb.AppendFormat(",{0}", db.BuildParameterName("EBFeesOther"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerEBFeesOther"))
        ' The SI run has 5 pairs, entries 333 to 342.
        sb.AppendFormat(",{0}", db.BuildParameterName("SIAvgEmployees"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSIAvgEmployees"))
        sb.AppendFormat(",{0}", db.BuildParameterName("SIAvgStaffCTC"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSIAvgStaffCTC"))
        sb.AppendFormat(",{0}", db.BuildParameterName("SINetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSINetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("SICTCByNetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSICTCByNetEarnings"))
        sb.AppendFormat(",{0}", db.BuildParameterName("SICTCByOpExpenses"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerSICTCByOpExpenses"))
        ' The IR run is the longest: 20 pairs over entries 343 to 382, from IRCAAdjCptWeiAsst to
        ' PerIREPEarnPerShare.
        sb.AppendFormat(",{0}", db.BuildParameterName("IRCAAdjCptWeiAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRCAAdjCptWeiAsst"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRCATier1Cpt"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRCATier1Cpt"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRANPLByLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRANPLByLoans"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRALLProvByLn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRALLProvByLn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLLProvByNPLn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLLProvByNPLn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLLAByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLLAByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLTotLnBy"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLTotLnBy"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLDDByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLDDByTotDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLSaveDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLSaveDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLTimeDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLTimeDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLPubSecDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLPubSecDep"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLCBNLR"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLCBNLR"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IRLCBNCRes"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIRLCBNCRes"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPROE"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPROE"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPROA"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPROA"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPNIM"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPNIM"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPOpExp"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPOpExp"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPGrossEarn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPGrossEarn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPStaffCTC"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPStaffCTC"))
        sb.AppendFormat(",{0}", db.BuildParameterName("IREPEarnPerShare"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerIREPEarnPerShare"))
        ' The BR run has 14 pairs, entries 383 to 410.
        sb.AppendFormat(",{0}", db.BuildParameterName("BRCaptAdeq"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRCaptAdeq"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRAsstQuty"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRAsstQuty"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRLiquidity"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRLiquidity"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRProfitability"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRProfitability"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRContLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRContLiab"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRQuantScore"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRQuantScore"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRMngQuality"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRMngQuality"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRPubConf"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRPubConf"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRMrktDom"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRMrktDom"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRQltyOfFin"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRQltyOfFin"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRExRating"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRExRating"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRStPrBeh"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRStPrBeh"))
        sb.AppendFormat(",{0}", db.BuildParameterName("BRQltyScore"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRQltyScore"))
        ' BRRating is entry 409, the first half of the last pair. A new pair added after
        ' PerBRRating would move the audit columns to entries 413 to 416. The column list would
        ' then need the same two names at the same place.
        sb.AppendFormat(",{0}", db.BuildParameterName("BRRating"))
        sb.AppendFormat(",{0}", db.BuildParameterName("PerBRRating"))
        ' CreatedBy is entry 411. The four audit entries have no Per partner, which is why the
        ' pair pattern stops at entry 410.
        sb.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        ' LastModifiedOn is entry 414, the last placeholder. No comma follows it, and the closing
        ' parenthesis is appended next.
        sb.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        ' The placeholder count is 414, one for each line from BankId to LastModifiedOn, and it
        ' must stay equal to the number of columns listed above.
        sb.Append(")")
        ' The insert and this select go to the server as one batch on one command, so
        ' scope_identity() returns the identity value produced by this insert in this scope.
        ' Identity values produced by triggers, or by other sessions inserting into the same
        ' table, are not returned, which is the difference from @@IDENTITY. If the select were
        ' moved to a separate command, it would run in a different scope and come back NULL. The
        ' leading space keeps the two statements apart in the batch text.
        sb.Append(" select scope_identity()")

        ' GetSqlStringCommand creates a text command containing the whole batch. Parameters are
        ' attached afterwards by name. No timeout is set here, so the provider's default command
        ' timeout applies to the single round trip. The 414 parameters are well inside SQL
        ' Server's limit of 2100 parameters per request.
        cmd = db.GetSqlStringCommand(sb.ToString())
        ' Every block from here to the end follows the same rule. A property that is Nothing is
        ' sent as SQL NULL, and any other value, including 0, is sent as that value. A stored 0
        ' and a stored NULL therefore read back differently.
        If (psd_ssanalysis.BankId IsNot Nothing) Then
            ' Each block assigns temp in both branches before it is read. A new block that
            ' assigned temp only when the value is set would silently send the previous block's
            ' value instead of NULL.
            temp = psd_ssanalysis.BankId
        Else
            ' DBNull.Value is used because SqlClient treats a parameter whose value is Nothing as
            ' not supplied and fails the statement, while DBNull.Value is sent as SQL NULL.
            temp = DBNull.Value
        End If

        ' BankId is sent as Int32. If the column refuses NULL, or is tied to a key, an unset or
        ' unknown BankId is rejected only when the command executes. No row is written in that
        ' case and SSAnalysisId stays unchanged.
        db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, temp)
        ' AndAlso makes the second test run only when AnalysisDate holds a value, so .Value is
        ' never read on an empty one. With And, both sides would be evaluated, and an empty
        ' AnalysisDate would throw InvalidOperationException. DateTime.MinValue is the default of
        ' a DateTime, so a date that was never filled in but was still copied into the property
        ' also goes to NULL rather than reaching the server's range check.
        If (psd_ssanalysis.AnalysisDate IsNot Nothing AndAlso psd_ssanalysis.AnalysisDate.Value <> DateTime.MinValue) Then
            ' A Nullable(Of DateTime) that holds a value boxes as the plain DateTime, so the
            ' parameter receives a DateTime object. SQL Server datetime keeps time only in steps
            ' of about 1/300 of a second. For example, a time of 23:59:59.999 is rounded up to
            ' midnight of the following day when it is stored.
            temp = psd_ssanalysis.AnalysisDate
        Else
            ' This branch is reached for an empty AnalysisDate and for DateTime.MinValue alike.
            ' Once stored, the two cases look the same, since both become NULL.
            temp = DBNull.Value
        End If

        ' DbType.DateTime maps to SQL Server datetime, which starts at 1 January 1753.
        ' DateTime.MinValue is sent as NULL; any other AnalysisDate earlier than that fails the
        ' whole insert at execution time. The time of day is sent as it is, without truncation here.
        db.AddInParameter(cmd, db.BuildParameterName("AnalysisDate"), DbType.DateTime, temp)
        ' From here to PerBRRating every value is sent as DbType.Decimal with no precision or
        ' scale set, so SqlClient takes them from each value. The column's own type then decides
        ' rounding. For example, 12.3456 stored into a decimal(18,2) column becomes 12.35. A value
        ' too large for the column fails the entire insert rather than only that field.
        If (psd_ssanalysis.CashEquivalent IsNot Nothing) Then
            ' Nothing here checks the sign or size of an amount. A CashEquivalent of -1250.50
            ' passes the IsNot Nothing test and is sent as -1250.50. Only the column definition on
            ' the server can reject it.
            temp = psd_ssanalysis.CashEquivalent
        Else
            temp = DBNull.Value
        End If

        ' The name given to AddInParameter must be exactly the placeholder built for the values
        ' list. For that reason both sides call BuildParameterName with the same literal. A
        ' spelling difference between the two makes the server report an undeclared variable, and
        ' nothing is inserted.
        db.AddInParameter(cmd, db.BuildParameterName("CashEquivalent"), DbType.Decimal, temp)
        ' Each amount is followed by its Per counterpart. The two are independent values, so one
        ' can be NULL while the other is set, and nothing here checks that a percentage agrees
        ' with its amount.
        If (psd_ssanalysis.PerCashEquivalent IsNot Nothing) Then
            ' Per values are not scaled in this method. A PerCashEquivalent of 12.5 and one of
            ' 0.125 are each stored exactly as given, so the table holds whatever convention the
            ' caller uses for percentages.
            temp = psd_ssanalysis.PerCashEquivalent
        Else
            temp = DBNull.Value
        End If

        ' Every AddInParameter call creates a new input parameter and attaches it to cmd. Nothing
        ' carries over from earlier calls to Insert, because GetSqlStringCommand produced a new
        ' command for this call.
        db.AddInParameter(cmd, db.BuildParameterName("PerCashEquivalent"), DbType.Decimal, temp)
        If (psd_ssanalysis.Bills IsNot Nothing) Then
            temp = psd_ssanalysis.Bills
        Else
            temp = DBNull.Value
        End If

        ' A second parameter whose name is already on cmd, for example from a block copied without
        ' renaming, makes SQL Server reject the batch, because the same variable would be declared
        ' twice. A parameter whose placeholder is missing from the text behaves differently: it is
        ' accepted, and its value is silently left out of the row.
        db.AddInParameter(cmd, db.BuildParameterName("Bills"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBills IsNot Nothing) Then
            temp = psd_ssanalysis.PerBills
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerBills"), DbType.Decimal, temp)
        If (psd_ssanalysis.QuotedInvestments IsNot Nothing) Then
            temp = psd_ssanalysis.QuotedInvestments
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("QuotedInvestments"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerQuotedInvestments IsNot Nothing) Then
            temp = psd_ssanalysis.PerQuotedInvestments
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerQuotedInvestments"), DbType.Decimal, temp)
        If (psd_ssanalysis.LiquidAssets IsNot Nothing) Then
            temp = psd_ssanalysis.LiquidAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LiquidAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLiquidAssets IsNot Nothing) Then
            temp = psd_ssanalysis.PerLiquidAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLiquidAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.BalNigerianBank IsNot Nothing) Then
            temp = psd_ssanalysis.BalNigerianBank
        Else
            temp = DBNull.Value
        End If

        ' BalNigerianBank and BalOutNigerianBank differ only by Out. Each block reads the property
        ' named like its parameter. If the two were crossed, each figure would be stored in the
        ' other's column, and no error would appear.
        db.AddInParameter(cmd, db.BuildParameterName("BalNigerianBank"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBalNigerianBank IsNot Nothing) Then
            temp = psd_ssanalysis.PerBalNigerianBank
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerBalNigerianBank"), DbType.Decimal, temp)
        If (psd_ssanalysis.BalOutNigerianBank IsNot Nothing) Then
            temp = psd_ssanalysis.BalOutNigerianBank
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("BalOutNigerianBank"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBalOutNigerianBank IsNot Nothing) Then
            temp = psd_ssanalysis.PerBalOutNigerianBank
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerBalOutNigerianBank"), DbType.Decimal, temp)
        If (psd_ssanalysis.BalOtherFls IsNot Nothing) Then
            temp = psd_ssanalysis.BalOtherFls
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("BalOtherFls"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBalOtherFls IsNot Nothing) Then
            temp = psd_ssanalysis.PerBalOtherFls
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerBalOtherFls"), DbType.Decimal, temp)
        If (psd_ssanalysis.ProvNonPref IsNot Nothing) Then
            temp = psd_ssanalysis.ProvNonPref
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ProvNonPref"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerProvNonPref IsNot Nothing) Then
            temp = psd_ssanalysis.PerProvNonPref
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerProvNonPref"), DbType.Decimal, temp)
        ' Totalbalance is written as the caller supplied it. It is not recomputed from the
        ' balances above, and the same holds for every total in this record, such as TotalLoanNet,
        ' TotalOthAssets, TotalAssets and TotDepLiab.
        If (psd_ssanalysis.Totalbalance IsNot Nothing) Then
            temp = psd_ssanalysis.Totalbalance
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Totalbalance"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotalbalance IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotalbalance
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotalbalance"), DbType.Decimal, temp)
        If (psd_ssanalysis.DirectLoanAdvGross IsNot Nothing) Then
            temp = psd_ssanalysis.DirectLoanAdvGross
        Else
            temp = DBNull.Value
        End If

        ' DirectLoanAdvGross spells out Loan, while DirectLnAdvNet below shortens it to Ln. Each
        ' spelling is fixed in the property, the column list and the placeholder, so neither name
        ' can be changed in one place only.
        db.AddInParameter(cmd, db.BuildParameterName("DirectLoanAdvGross"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerDirectLoanAdvGross IsNot Nothing) Then
            temp = psd_ssanalysis.PerDirectLoanAdvGross
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerDirectLoanAdvGross"), DbType.Decimal, temp)
        If (psd_ssanalysis.CummLnLossProv IsNot Nothing) Then
            temp = psd_ssanalysis.CummLnLossProv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CummLnLossProv"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCummLnLossProv IsNot Nothing) Then
            temp = psd_ssanalysis.PerCummLnLossProv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerCummLnLossProv"), DbType.Decimal, temp)
        If (psd_ssanalysis.DirectLnAdvNet IsNot Nothing) Then
            temp = psd_ssanalysis.DirectLnAdvNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("DirectLnAdvNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerDirectLnAdvNet IsNot Nothing) Then
            temp = psd_ssanalysis.PerDirectLnAdvNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerDirectLnAdvNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.AdvUndFinLeaseNet IsNot Nothing) Then
            temp = psd_ssanalysis.AdvUndFinLeaseNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AdvUndFinLeaseNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerAdvUndFinLeaseNet IsNot Nothing) Then
            temp = psd_ssanalysis.PerAdvUndFinLeaseNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerAdvUndFinLeaseNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotalLoanNet IsNot Nothing) Then
            temp = psd_ssanalysis.TotalLoanNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotalLoanNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotalLoanNet IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotalLoanNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotalLoanNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.IntRecvAccInc IsNot Nothing) Then
            temp = psd_ssanalysis.IntRecvAccInc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("IntRecvAccInc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIntRecvAccInc IsNot Nothing) Then
            temp = psd_ssanalysis.PerIntRecvAccInc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerIntRecvAccInc"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthFacilities IsNot Nothing) Then
            temp = psd_ssanalysis.OthFacilities
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthFacilities"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthFacilities IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthFacilities
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthFacilities"), DbType.Decimal, temp)
        If (psd_ssanalysis.PrePayments IsNot Nothing) Then
            temp = psd_ssanalysis.PrePayments
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PrePayments"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPrePayments IsNot Nothing) Then
            temp = psd_ssanalysis.PerPrePayments
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPrePayments"), DbType.Decimal, temp)
        If (psd_ssanalysis.IntPaidAdv IsNot Nothing) Then
            temp = psd_ssanalysis.IntPaidAdv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("IntPaidAdv"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIntPaidAdv IsNot Nothing) Then
            temp = psd_ssanalysis.PerIntPaidAdv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerIntPaidAdv"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthAccRecv IsNot Nothing) Then
            temp = psd_ssanalysis.OthAccRecv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthAccRecv"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthAccRecv IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthAccRecv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthAccRecv"), DbType.Decimal, temp)
        If (psd_ssanalysis.ProvDoubtAcc IsNot Nothing) Then
            temp = psd_ssanalysis.ProvDoubtAcc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ProvDoubtAcc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerProvDoubtAcc IsNot Nothing) Then
            temp = psd_ssanalysis.PerProvDoubtAcc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerProvDoubtAcc"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotalOthAssets IsNot Nothing) Then
            temp = psd_ssanalysis.TotalOthAssets
        Else
            temp = DBNull.Value
        End If

        ' The totals use both Total and Tot as prefixes, such as TotalOthAssets here and
        ' TotOthLngTrmAssets below. The exact form has to be copied for each name, because nothing
        ' maps one style to the other.
        db.AddInParameter(cmd, db.BuildParameterName("TotalOthAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotalOthAssets IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotalOthAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotalOthAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.RestrictFunds IsNot Nothing) Then
            temp = psd_ssanalysis.RestrictFunds
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("RestrictFunds"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerRestrictFunds IsNot Nothing) Then
            temp = psd_ssanalysis.PerRestrictFunds
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerRestrictFunds"), DbType.Decimal, temp)
        If (psd_ssanalysis.UndConsSubAssoc IsNot Nothing) Then
            temp = psd_ssanalysis.UndConsSubAssoc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("UndConsSubAssoc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerUndConsSubAssoc IsNot Nothing) Then
            temp = psd_ssanalysis.PerUndConsSubAssoc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerUndConsSubAssoc"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthLngTrmInvst IsNot Nothing) Then
            temp = psd_ssanalysis.OthLngTrmInvst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthLngTrmInvst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthLngTrmInvst IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthLngTrmInvst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthLngTrmInvst"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotOthLngTrmAssets IsNot Nothing) Then
            temp = psd_ssanalysis.TotOthLngTrmAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotOthLngTrmAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotOthLngTrmAssets IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotOthLngTrmAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotOthLngTrmAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.FxdAsstOpLease IsNot Nothing) Then
            temp = psd_ssanalysis.FxdAsstOpLease
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("FxdAsstOpLease"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerFxdAsstOpLease IsNot Nothing) Then
            temp = psd_ssanalysis.PerFxdAsstOpLease
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerFxdAsstOpLease"), DbType.Decimal, temp)
        If (psd_ssanalysis.PPEForOwn IsNot Nothing) Then
            temp = psd_ssanalysis.PPEForOwn
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PPEForOwn"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPPEForOwn IsNot Nothing) Then
            temp = psd_ssanalysis.PerPPEForOwn
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPPEForOwn"), DbType.Decimal, temp)
        If (psd_ssanalysis.GwillOthIntAsst IsNot Nothing) Then
            temp = psd_ssanalysis.GwillOthIntAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("GwillOthIntAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerGwillOthIntAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerGwillOthIntAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerGwillOthIntAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotFxdAsstIntan IsNot Nothing) Then
            temp = psd_ssanalysis.TotFxdAsstIntan
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotFxdAsstIntan"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotFxdAsstIntan IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotFxdAsstIntan
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotFxdAsstIntan"), DbType.Decimal, temp)
        ' TotalAssets and the contingent totals that follow are independent inputs. If a single
        ' line item is corrected, the caller has to update any total that depends on it before
        ' calling, because this method stores whatever it receives.
        If (psd_ssanalysis.TotalAssets IsNot Nothing) Then
            temp = psd_ssanalysis.TotalAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotalAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotalAssets IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotalAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotalAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.AccDirCrSubAsst IsNot Nothing) Then
            temp = psd_ssanalysis.AccDirCrSubAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AccDirCrSubAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerAccDirCrSubAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerAccDirCrSubAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerAccDirCrSubAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.GrntIndemnitiesAsst IsNot Nothing) Then
            temp = psd_ssanalysis.GrntIndemnitiesAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("GrntIndemnitiesAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerGrntIndemnitiesAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerGrntIndemnitiesAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerGrntIndemnitiesAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthContingentAsst IsNot Nothing) Then
            temp = psd_ssanalysis.OthContingentAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthContingentAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthContingentAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthContingentAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthContingentAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotContingentAsst IsNot Nothing) Then
            temp = psd_ssanalysis.TotContingentAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotContingentAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotContingentAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotContingentAsst
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotContingentAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotAsstContingent IsNot Nothing) Then
            temp = psd_ssanalysis.TotAsstContingent
        Else
            temp = DBNull.Value
        End If

        ' TotAsstContingent and TotContingentAsst use the same words in a different order. They
        ' are two separate columns, entries 71 and 69, each filled from its own property.
        db.AddInParameter(cmd, db.BuildParameterName("TotAsstContingent"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotAsstContingent IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotAsstContingent
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotAsstContingent"), DbType.Decimal, temp)
        If (psd_ssanalysis.ShareCapital IsNot Nothing) Then
            temp = psd_ssanalysis.ShareCapital
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ShareCapital"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerShareCapital IsNot Nothing) Then
            temp = psd_ssanalysis.PerShareCapital
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerShareCapital"), DbType.Decimal, temp)
        If (psd_ssanalysis.SharePremimum IsNot Nothing) Then
            temp = psd_ssanalysis.SharePremimum
        Else
            temp = DBNull.Value
        End If

        ' SharePremimum is spelled this way in the property, the column list and the placeholder,
        ' so the three still match. Changing the spelling requires the property, both lists, this
        ' parameter name and the table column to change together.
        db.AddInParameter(cmd, db.BuildParameterName("SharePremimum"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSharePremimum IsNot Nothing) Then
            temp = psd_ssanalysis.PerSharePremimum
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerSharePremimum"), DbType.Decimal, temp)
        If (psd_ssanalysis.StatReserve IsNot Nothing) Then
            temp = psd_ssanalysis.StatReserve
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("StatReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerStatReserve IsNot Nothing) Then
            temp = psd_ssanalysis.PerStatReserve
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerStatReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.ExDiffReserve IsNot Nothing) Then
            temp = psd_ssanalysis.ExDiffReserve
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ExDiffReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerExDiffReserve IsNot Nothing) Then
            temp = psd_ssanalysis.PerExDiffReserve
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerExDiffReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.DepForShares IsNot Nothing) Then
            temp = psd_ssanalysis.DepForShares
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("DepForShares"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerDepForShares IsNot Nothing) Then
            temp = psd_ssanalysis.PerDepForShares
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerDepForShares"), DbType.Decimal, temp)
        If (psd_ssanalysis.ReserveForBonus IsNot Nothing) Then
            temp = psd_ssanalysis.ReserveForBonus
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ReserveForBonus"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerReserveForBonus IsNot Nothing) Then
            temp = psd_ssanalysis.PerReserveForBonus
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerReserveForBonus"), DbType.Decimal, temp)
        If (psd_ssanalysis.ReserveForGeneral IsNot Nothing) Then
            temp = psd_ssanalysis.ReserveForGeneral
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ReserveForGeneral"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerReserveForGeneral IsNot Nothing) Then
            temp = psd_ssanalysis.PerReserveForGeneral
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerReserveForGeneral"), DbType.Decimal, temp)
        ' Tier1Capital and Tier2Capital here are separate columns from CARTier1Capital and
        ' CARTier2Capital further down. Each is read from its own property, so setting one pair
        ' leaves the other pair as NULL unless the caller sets it too.
        If (psd_ssanalysis.Tier1Capital IsNot Nothing) Then
            temp = psd_ssanalysis.Tier1Capital
        Else
            temp = DBNull.Value
        End If

        ' Tier1Capital is not summed here from ShareCapital through ReserveForGeneral before it.
        ' For example, if those come to 1200 and Tier1Capital holds 1150, then 1150 is what is
        ' stored.
        db.AddInParameter(cmd, db.BuildParameterName("Tier1Capital"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTier1Capital IsNot Nothing) Then
            temp = psd_ssanalysis.PerTier1Capital
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTier1Capital"), DbType.Decimal, temp)
        If (psd_ssanalysis.RevalueSurplus IsNot Nothing) Then
            temp = psd_ssanalysis.RevalueSurplus
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("RevalueSurplus"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerRevalueSurplus IsNot Nothing) Then
            temp = psd_ssanalysis.PerRevalueSurplus
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerRevalueSurplus"), DbType.Decimal, temp)
        If (psd_ssanalysis.RedeemShare IsNot Nothing) Then
            temp = psd_ssanalysis.RedeemShare
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("RedeemShare"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerRedeemShare IsNot Nothing) Then
            temp = psd_ssanalysis.PerRedeemShare
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerRedeemShare"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthLngTrmLiab IsNot Nothing) Then
            temp = psd_ssanalysis.OthLngTrmLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthLngTrmLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthLngTrmLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthLngTrmLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthLngTrmLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.Tier2Capital IsNot Nothing) Then
            temp = psd_ssanalysis.Tier2Capital
        Else
            temp = DBNull.Value
        End If

        ' Tier2Capital is read from its own property and is not derived here from RevalueSurplus,
        ' RedeemShare or OthLngTrmLiab. For example, with those three at 50, 20 and 30 and
        ' Tier2Capital at 90, the row stores 90.
        db.AddInParameter(cmd, db.BuildParameterName("Tier2Capital"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTier2Capital IsNot Nothing) Then
            temp = psd_ssanalysis.PerTier2Capital
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTier2Capital"), DbType.Decimal, temp)
        If (psd_ssanalysis.DmndCurrAcc IsNot Nothing) Then
            temp = psd_ssanalysis.DmndCurrAcc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("DmndCurrAcc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerDmndCurrAcc IsNot Nothing) Then
            temp = psd_ssanalysis.PerDmndCurrAcc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerDmndCurrAcc"), DbType.Decimal, temp)
        If (psd_ssanalysis.SavingAccount IsNot Nothing) Then
            temp = psd_ssanalysis.SavingAccount
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("SavingAccount"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSavingAccount IsNot Nothing) Then
            temp = psd_ssanalysis.PerSavingAccount
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerSavingAccount"), DbType.Decimal, temp)
        ' The property, the column and the parameter are all spelled Time_ with a trailing
        ' underscore, but the percentage is PerTime without one. Both spellings must stay exactly
        ' as they are in the column list.
        If (psd_ssanalysis.Time_ IsNot Nothing) Then
            temp = psd_ssanalysis.Time_
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Time_"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTime IsNot Nothing) Then
            temp = psd_ssanalysis.PerTime
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTime"), DbType.Decimal, temp)
        If (psd_ssanalysis.InterBankTakings IsNot Nothing) Then
            temp = psd_ssanalysis.InterBankTakings
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("InterBankTakings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerInterBankTakings IsNot Nothing) Then
            temp = psd_ssanalysis.PerInterBankTakings
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerInterBankTakings"), DbType.Decimal, temp)
        If (psd_ssanalysis.CustFxBalance IsNot Nothing) Then
            temp = psd_ssanalysis.CustFxBalance
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CustFxBalance"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCustFxBalance IsNot Nothing) Then
            temp = psd_ssanalysis.PerCustFxBalance
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerCustFxBalance"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotDepLiab IsNot Nothing) Then
            temp = psd_ssanalysis.TotDepLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotDepLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotDepLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotDepLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotDepLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.AccrRebates IsNot Nothing) Then
            temp = psd_ssanalysis.AccrRebates
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("AccrRebates"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerAccrRebates IsNot Nothing) Then
            temp = psd_ssanalysis.PerAccrRebates
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerAccrRebates"), DbType.Decimal, temp)
        If (psd_ssanalysis.UnEarnIntDisc IsNot Nothing) Then
            temp = psd_ssanalysis.UnEarnIntDisc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("UnEarnIntDisc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerUnEarnIntDisc IsNot Nothing) Then
            temp = psd_ssanalysis.PerUnEarnIntDisc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerUnEarnIntDisc"), DbType.Decimal, temp)
        If (psd_ssanalysis.ProvForContigen IsNot Nothing) Then
            temp = psd_ssanalysis.ProvForContigen
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ProvForContigen"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerProvForContigen IsNot Nothing) Then
            temp = psd_ssanalysis.PerProvForContigen
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerProvForContigen"), DbType.Decimal, temp)
        If (psd_ssanalysis.TaxPayable IsNot Nothing) Then
            temp = psd_ssanalysis.TaxPayable
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TaxPayable"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTaxPayable IsNot Nothing) Then
            temp = psd_ssanalysis.PerTaxPayable
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTaxPayable"), DbType.Decimal, temp)
        If (psd_ssanalysis.DividendPayable IsNot Nothing) Then
            temp = psd_ssanalysis.DividendPayable
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("DividendPayable"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerDividendPayable IsNot Nothing) Then
            temp = psd_ssanalysis.PerDividendPayable
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerDividendPayable"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthAccPayable IsNot Nothing) Then
            temp = psd_ssanalysis.OthAccPayable
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthAccPayable"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthAccPayable IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthAccPayable
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthAccPayable"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotOthLiab IsNot Nothing) Then
            temp = psd_ssanalysis.TotOthLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotOthLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotOthLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotOthLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotOthLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotCapLiab IsNot Nothing) Then
            temp = psd_ssanalysis.TotCapLiab
        Else
            temp = DBNull.Value
        End If

        ' TotCapLiab and TotCapLiabCont, entries 123 and 133, are two separate columns. The longer
        ' name is not built from the shorter one here, and each value comes only from its own
        ' property.
        db.AddInParameter(cmd, db.BuildParameterName("TotCapLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotCapLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotCapLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotCapLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.AccDirCrSubCont IsNot Nothing) Then
            temp = psd_ssanalysis.AccDirCrSubCont
        Else
            temp = DBNull.Value
        End If

        ' AccDirCrSubCont and AccDirCrSubAsst differ only in their last word, as do
        ' GrntIndemnitiesCont and GrntIndemnitiesAsst. Each is a separate column with a separate
        ' property, so a block copied from the Asst side needs its property and parameter names
        ' changed together.
        db.AddInParameter(cmd, db.BuildParameterName("AccDirCrSubCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerAccDirCrSubCont IsNot Nothing) Then
            temp = psd_ssanalysis.PerAccDirCrSubCont
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerAccDirCrSubCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.GrntIndemnitiesCont IsNot Nothing) Then
            temp = psd_ssanalysis.GrntIndemnitiesCont
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("GrntIndemnitiesCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerGrntIndemnitiesCont IsNot Nothing) Then
            temp = psd_ssanalysis.PerGrntIndemnitiesCont
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerGrntIndemnitiesCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.OthContingents IsNot Nothing) Then
            temp = psd_ssanalysis.OthContingents
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OthContingents"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOthContingents IsNot Nothing) Then
            temp = psd_ssanalysis.PerOthContingents
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOthContingents"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotContLiab IsNot Nothing) Then
            temp = psd_ssanalysis.TotContLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotContLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotContLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotContLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotContLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.TotCapLiabCont IsNot Nothing) Then
            temp = psd_ssanalysis.TotCapLiabCont
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotCapLiabCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotCapLiabCont IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotCapLiabCont
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotCapLiabCont"), DbType.Decimal, temp)
        ' Check_ and PerCheck_ are stored as supplied, and no comparison against other fields
        ' happens here. Unlike PerTime, PerCheck_ keeps the trailing underscore in the property,
        ' the column and the parameter.
        If (psd_ssanalysis.Check_ IsNot Nothing) Then
            temp = psd_ssanalysis.Check_
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("Check_"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCheck_ IsNot Nothing) Then
            temp = psd_ssanalysis.PerCheck_
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerCheck_"), DbType.Decimal, temp)
        ' For SQL Server, parameters are matched by name, so the order of these blocks matters
        ' only for reading. For a provider that binds parameters by position, the blocks would
        ' have to follow the placeholder order, which they currently do from BankId through
        ' LastModifiedOn.
        If (psd_ssanalysis.INCSTIntIncome IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTIntIncome
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTIntIncome"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTIntIncome IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTIntIncome
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTIntIncome"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTIntExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTIntExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTIntExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTIntExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTIntExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTIntExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.NetIntMarginB4LL IsNot Nothing) Then
            temp = psd_ssanalysis.NetIntMarginB4LL
        Else
            temp = DBNull.Value
        End If

        ' NetIntMarginB4LL is not computed from INCSTIntIncome and INCSTIntExpenses. For example,
        ' with 800 and 300 supplied and a NetIntMarginB4LL of 450, the row holds 800, 300 and 450.
        db.AddInParameter(cmd, db.BuildParameterName("NetIntMarginB4LL"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNetIntMarginB4LL IsNot Nothing) Then
            temp = psd_ssanalysis.PerNetIntMarginB4LL
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerNetIntMarginB4LL"), DbType.Decimal, temp)
        If (psd_ssanalysis.LnLossExpRecov IsNot Nothing) Then
            temp = psd_ssanalysis.LnLossExpRecov
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LnLossExpRecov"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLnLossExpRecov IsNot Nothing) Then
            temp = psd_ssanalysis.PerLnLossExpRecov
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLnLossExpRecov"), DbType.Decimal, temp)
        If (psd_ssanalysis.NetIntMarginAfterLL IsNot Nothing) Then
            temp = psd_ssanalysis.NetIntMarginAfterLL
        Else
            temp = DBNull.Value
        End If

        ' NetIntMarginAfterLL is likewise taken from its own property. No step here combines
        ' NetIntMarginB4LL with LnLossExpRecov to produce it.
        db.AddInParameter(cmd, db.BuildParameterName("NetIntMarginAfterLL"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNetIntMarginAfterLL IsNot Nothing) Then
            temp = psd_ssanalysis.PerNetIntMarginAfterLL
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerNetIntMarginAfterLL"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTFrgnExchange IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTFrgnExchange
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTFrgnExchange"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTFrgnExchange IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTFrgnExchange
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTFrgnExchange"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTCommissions IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTCommissions
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTCommissions"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTCommissions IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTCommissions
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTCommissions"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTFeesOthIncome IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTFeesOthIncome
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTFeesOthIncome"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTFeesOthIncome IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTFeesOthIncome
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTFeesOthIncome"), DbType.Decimal, temp)
        ' NetEarnings has no prefix, although it sits among the INCST-prefixed values. The
        ' property, the column and the parameter still have to match each other exactly.
        If (psd_ssanalysis.NetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.NetEarnings
        Else
            temp = DBNull.Value
        End If

        ' NetEarnings here and SINetEarnings in the SI run are separate columns filled from
        ' separate properties. Setting one leaves the other NULL unless the caller sets both.
        db.AddInParameter(cmd, db.BuildParameterName("NetEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.PerNetEarnings
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerNetEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTStaffCost IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTStaffCost
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTStaffCost"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTStaffCost IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTStaffCost
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTStaffCost"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTDepExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTDepExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTDepExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTDepExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTDepExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTDepExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTOthOpExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTOthOpExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTOthOpExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTOthOpExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTOthOpExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTOthOpExpenses"), DbType.Decimal, temp)
        ' OperExpenses is stored as given and is not summed from INCSTStaffCost, INCSTDepExpenses
        ' and INCSTOthOpExpenses above it.
        If (psd_ssanalysis.OperExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.OperExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("OperExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerOperExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.PerOperExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerOperExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.ProfitB4UnusualTax IsNot Nothing) Then
            temp = psd_ssanalysis.ProfitB4UnusualTax
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("ProfitB4UnusualTax"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerProfitB4UnusualTax IsNot Nothing) Then
            temp = psd_ssanalysis.PerProfitB4UnusualTax
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerProfitB4UnusualTax"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTUnusualIncome IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTUnusualIncome
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTUnusualIncome"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTUnusualIncome IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTUnusualIncome
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTUnusualIncome"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTUnusualExp IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTUnusualExp
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTUnusualExp"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTUnusualExp IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTUnusualExp
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTUnusualExp"), DbType.Decimal, temp)
        If (psd_ssanalysis.ProfitB4TaxAfUsuItem IsNot Nothing) Then
            temp = psd_ssanalysis.ProfitB4TaxAfUsuItem
        Else
            temp = DBNull.Value
        End If

        ' ProfitB4TaxAfUsuItem is not worked out from ProfitB4UnusualTax, INCSTUnusualIncome and
        ' INCSTUnusualExp. Whatever the caller placed in the property is what reaches the column.
        db.AddInParameter(cmd, db.BuildParameterName("ProfitB4TaxAfUsuItem"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerProfitB4TaxAfUsuItem IsNot Nothing) Then
            temp = psd_ssanalysis.PerProfitB4TaxAfUsuItem
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerProfitB4TaxAfUsuItem"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTTaxExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTTaxExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTTaxExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTTaxExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTTaxExpenses
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTTaxExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTProfitAftTax IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTProfitAftTax
        Else
            temp = DBNull.Value
        End If

        ' INCSTProfitAftTax is not reduced by INCSTTaxExpenses here. For example, with
        ' ProfitB4TaxAfUsuItem at 600, INCSTTaxExpenses at 180 and INCSTProfitAftTax at 400, all
        ' three are stored as given.
        db.AddInParameter(cmd, db.BuildParameterName("INCSTProfitAftTax"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTProfitAftTax IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTProfitAftTax
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTProfitAftTax"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTStatResv IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTStatResv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTStatResv"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTStatResv IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTStatResv
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTStatResv"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTDebRedReserve IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTDebRedReserve
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTDebRedReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTDebRedReserve IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTDebRedReserve
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTDebRedReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTPropDividend IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTPropDividend
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTPropDividend"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTPropDividend IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTPropDividend
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTPropDividend"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTScripIssues IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTScripIssues
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTScripIssues"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTScripIssues IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTScripIssues
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTScripIssues"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTBonusIssue IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTBonusIssue
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTBonusIssue"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTBonusIssue IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTBonusIssue
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTBonusIssue"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTRetainedProfit IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTRetainedProfit
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTRetainedProfit"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTRetainedProfit IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTRetainedProfit
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTRetainedProfit"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTRetainedProfitBF IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTRetainedProfitBF
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTRetainedProfitBF"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTRetainedProfitBF IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTRetainedProfitBF
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTRetainedProfitBF"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTRetainedProfitCF IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTRetainedProfitCF
        Else
            temp = DBNull.Value
        End If

        ' INCSTRetainedProfitCF is not produced from INCSTRetainedProfitBF and
        ' INCSTRetainedProfit. For example, with 100 and 40 supplied and 150 here, the row stores
        ' 150.
        db.AddInParameter(cmd, db.BuildParameterName("INCSTRetainedProfitCF"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTRetainedProfitCF IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTRetainedProfitCF
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTRetainedProfitCF"), DbType.Decimal, temp)
        ' INCSTCheck and PerINCSTCheck are written as they arrive. Nothing in this method computes
        ' them or rejects a row because of their values.
        If (psd_ssanalysis.INCSTCheck IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTCheck
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("INCSTCheck"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTCheck IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTCheck
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTCheck"), DbType.Decimal, temp)
        If (psd_ssanalysis.INCSTGrossEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.INCSTGrossEarnings
        Else
            temp = DBNull.Value
        End If

        ' INCSTGrossEarnings and IREPGrossEarn further down are separate columns read from
        ' separate properties. Neither is copied into the other.
        db.AddInParameter(cmd, db.BuildParameterName("INCSTGrossEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerINCSTGrossEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.PerINCSTGrossEarnings
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerINCSTGrossEarnings"), DbType.Decimal, temp)
        ' The PR-prefixed values arrive already computed, and no division happens in this method.
        ' A zero or missing denominator upstream therefore cannot raise an error here, and its
        ' result is stored however the caller represented it.
        If (psd_ssanalysis.PRNetIntMargin IsNot Nothing) Then
            temp = psd_ssanalysis.PRNetIntMargin
        Else
            temp = DBNull.Value
        End If

        ' PRNetIntMargin is a different column from NetIntMarginB4LL and NetIntMarginAfterLL. Each
        ' of the three is read only from its own property.
        db.AddInParameter(cmd, db.BuildParameterName("PRNetIntMargin"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRNetIntMargin IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRNetIntMargin
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRNetIntMargin"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRLLExpByIntInc IsNot Nothing) Then
            temp = psd_ssanalysis.PRLLExpByIntInc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PRLLExpByIntInc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRLLExpByIntInc IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRLLExpByIntInc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRLLExpByIntInc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PROpExpByNetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.PROpExpByNetEarnings
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PROpExpByNetEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPROpExpByNetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.PerPROpExpByNetEarnings
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPROpExpByNetEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRReturnOnAssets IsNot Nothing) Then
            temp = psd_ssanalysis.PRReturnOnAssets
        Else
            temp = DBNull.Value
        End If

        ' A ratio passes through with its scale unchanged. A PRReturnOnAssets held as 0.0215 is
        ' sent as 0.0215, and one held as 2.15 is sent as 2.15; nothing here multiplies or divides
        ' by 100.
        db.AddInParameter(cmd, db.BuildParameterName("PRReturnOnAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRReturnOnAssets IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRReturnOnAssets
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRReturnOnAssets"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRReturnOnEquity IsNot Nothing) Then
            temp = psd_ssanalysis.PRReturnOnEquity
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PRReturnOnEquity"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRReturnOnEquity IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRReturnOnEquity
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRReturnOnEquity"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRNetIntIncByTotLnNet IsNot Nothing) Then
            temp = psd_ssanalysis.PRNetIntIncByTotLnNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PRNetIntIncByTotLnNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRNetIntIncByTotLnNet IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRNetIntIncByTotLnNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRNetIntIncByTotLnNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRBreakEvenYield IsNot Nothing) Then
            temp = psd_ssanalysis.PRBreakEvenYield
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PRBreakEvenYield"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRBreakEvenYield IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRBreakEvenYield
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRBreakEvenYield"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRGrossEarnAsstYield IsNot Nothing) Then
            temp = psd_ssanalysis.PRGrossEarnAsstYield
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PRGrossEarnAsstYield"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRGrossEarnAsstYield IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRGrossEarnAsstYield
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRGrossEarnAsstYield"), DbType.Decimal, temp)
        If (psd_ssanalysis.PROthIncByAdjOpInc IsNot Nothing) Then
            temp = psd_ssanalysis.PROthIncByAdjOpInc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PROthIncByAdjOpInc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPROthIncByAdjOpInc IsNot Nothing) Then
            temp = psd_ssanalysis.PerPROthIncByAdjOpInc
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPROthIncByAdjOpInc"), DbType.Decimal, temp)
        If (psd_ssanalysis.PRIntExpByTotLnNet IsNot Nothing) Then
            temp = psd_ssanalysis.PRIntExpByTotLnNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PRIntExpByTotLnNet"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPRIntExpByTotLnNet IsNot Nothing) Then
            temp = psd_ssanalysis.PerPRIntExpByTotLnNet
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerPRIntExpByTotLnNet"), DbType.Decimal, temp)
        ' The LR-prefixed values follow the same rule as the PR group. A ratio left as Nothing is
        ' stored as NULL, not 0, so readers of the table can tell a ratio that was never set from
        ' one that is zero.
        If (psd_ssanalysis.LRTotLnByTotAsstCont IsNot Nothing) Then
            temp = psd_ssanalysis.LRTotLnByTotAsstCont
        Else
            temp = DBNull.Value
        End If

        ' LRTotLnByTotAsstCont is read from its own property. The LR ratios are not worked out
        ' here from any amount stored in the same row.
        db.AddInParameter(cmd, db.BuildParameterName("LRTotLnByTotAsstCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRTotLnByTotAsstCont IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRTotLnByTotAsstCont
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRTotLnByTotAsstCont"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRTotLnByTotDepLiab IsNot Nothing) Then
            temp = psd_ssanalysis.LRTotLnByTotDepLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRTotLnByTotDepLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRTotLnByTotDepLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRTotLnByTotDepLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRTotLnByTotDepLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRBalByTotDepLiab IsNot Nothing) Then
            temp = psd_ssanalysis.LRBalByTotDepLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRBalByTotDepLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRBalByTotDepLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRBalByTotDepLiab
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRBalByTotDepLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRDmndDepByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.LRDmndDepByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRDmndDepByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRDmndDepByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRDmndDepByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRDmndDepByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRSavDepByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.LRSavDepByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRSavDepByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRSavDepByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRSavDepByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRSavDepByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRTimeDepByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.LRTimeDepByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRTimeDepByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRTimeDepByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRTimeDepByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRTimeDepByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRFrgnBBalByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.LRFrgnBBalByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRFrgnBBalByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRFrgnBBalByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRFrgnBBalByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRFrgnBBalByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRCustFxdBalByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.LRCustFxdBalByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRCustFxdBalByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRCustFxdBalByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRCustFxdBalByTotDep
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRCustFxdBalByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRLiquidRatio IsNot Nothing) Then
            temp = psd_ssanalysis.LRLiquidRatio
        Else
            temp = DBNull.Value
        End If

        ' LRLiquidRatio is a separate column from LiquidAssets and PerLiquidAssets at the start of
        ' the record. No value here is divided by another to fill it.
        db.AddInParameter(cmd, db.BuildParameterName("LRLiquidRatio"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRLiquidRatio IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRLiquidRatio
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRLiquidRatio"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRFundingRatio IsNot Nothing) Then
            temp = psd_ssanalysis.LRFundingRatio
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRFundingRatio"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRFundingRatio IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRFundingRatio
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRFundingRatio"), DbType.Decimal, temp)
        If (psd_ssanalysis.LRLrgLiabDependence IsNot Nothing) Then
            temp = psd_ssanalysis.LRLrgLiabDependence
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("LRLrgLiabDependence"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLRLrgLiabDependence IsNot Nothing) Then
            temp = psd_ssanalysis.PerLRLrgLiabDependence
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerLRLrgLiabDependence"), DbType.Decimal, temp)
        ' The MPDL-prefixed values are five separate buckets. Nothing here checks that they add up
        ' to TotalLiabilities or that their Per values add up to any fixed figure.
        If (psd_ssanalysis.MPDLUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.MPDLUnd1Month
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPDLUnd1Month"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPDLUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPDLUnd1Month
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPDLUnd1Month"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPDL1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPDL1To3Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPDL1To3Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPDL1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPDL1To3Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPDL1To3Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPDL3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPDL3To6Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPDL3To6Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPDL3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPDL3To6Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPDL3To6Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPDL6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPDL6To12Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPDL6To12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPDL6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPDL6To12Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPDL6To12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPDLOvr12Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPDLOvr12Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPDLOvr12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPDLOvr12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPDLOvr12Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPDLOvr12Months"), DbType.Decimal, temp)
        ' TotalLiabilities sits between the MPDL and MPLA groups in both lists. Its position
        ' matters only for keeping columns and placeholders paired, because the parameter itself
        ' is matched by name.
        If (psd_ssanalysis.TotalLiabilities IsNot Nothing) Then
            temp = psd_ssanalysis.TotalLiabilities
        Else
            temp = DBNull.Value
        End If

        ' TotalLiabilities is a separate column from TotDepLiab, TotOthLiab and TotCapLiab earlier
        ' in the record. None of them is built from another here.
        db.AddInParameter(cmd, db.BuildParameterName("TotalLiabilities"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotalLiabilities IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotalLiabilities
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotalLiabilities"), DbType.Decimal, temp)
        ' The MPLA group has six buckets, unlike the five MPDL buckets: it ends with MPLA1To3Years
        ' and MPLAOvr3Years instead of an Ovr12Months bucket. Adding a bucket needs a column, a
        ' placeholder and a parameter block, each with the same name.
        If (psd_ssanalysis.MPLAUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.MPLAUnd1Month
        Else
            temp = DBNull.Value
        End If

        ' MPLAUnd1Month and MPDLUnd1Month differ by a single letter. A copied block that keeps the
        ' wrong prefix in its property or its parameter name still runs, and the figure lands in
        ' the other run's column.
        db.AddInParameter(cmd, db.BuildParameterName("MPLAUnd1Month"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPLAUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPLAUnd1Month
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPLAUnd1Month"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPLA1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPLA1To3Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPLA1To3Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPLA1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPLA1To3Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPLA1To3Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPLA3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPLA3To6Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPLA3To6Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPLA3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPLA3To6Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPLA3To6Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPLA6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.MPLA6To12Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPLA6To12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPLA6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPLA6To12Months
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPLA6To12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPLA1To3Years IsNot Nothing) Then
            temp = psd_ssanalysis.MPLA1To3Years
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPLA1To3Years"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPLA1To3Years IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPLA1To3Years
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPLA1To3Years"), DbType.Decimal, temp)
        If (psd_ssanalysis.MPLAOvr3Years IsNot Nothing) Then
            temp = psd_ssanalysis.MPLAOvr3Years
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("MPLAOvr3Years"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMPLAOvr3Years IsNot Nothing) Then
            temp = psd_ssanalysis.PerMPLAOvr3Years
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerMPLAOvr3Years"), DbType.Decimal, temp)
        ' TotLoanAdvances is written as supplied and is not derived from the MPLA buckets above
        ' it.
        If (psd_ssanalysis.TotLoanAdvances IsNot Nothing) Then
            temp = psd_ssanalysis.TotLoanAdvances
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("TotLoanAdvances"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotLoanAdvances IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotLoanAdvances
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("PerTotLoanAdvances"), DbType.Decimal, temp)
        ' The CCI-prefixed names reuse the MPDL bucket suffixes (Und1Month, 1To3Months,
        ' 3To6Months, 6To12Months, Ovr12Months). A block copied from another group needs both the
        ' property and the parameter name changed, or one column gets the wrong value while
        ' another column gets NULL.
        If (psd_ssanalysis.CCIUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.CCIUnd1Month
        Else
            temp = DBNull.Value
        End If

        db.AddInParameter(cmd, db.BuildParameterName("CCIUnd1Month"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCCIUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.PerCCIUnd1Month
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCCIUnd1Month"), DbType.Decimal, temp)

        If (psd_ssanalysis.CCI1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.CCI1To3Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CCI1To3Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCCI1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerCCI1To3Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCCI1To3Months"), DbType.Decimal, temp)

        If (psd_ssanalysis.CCI3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.CCI3To6Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CCI3To6Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCCI3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerCCI3To6Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCCI3To6Months"), DbType.Decimal, temp)

        If (psd_ssanalysis.CCI6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.CCI6To12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CCI6To12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCCI6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerCCI6To12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCCI6To12Months"), DbType.Decimal, temp)

        If (psd_ssanalysis.CCIOvr12Months IsNot Nothing) Then
            temp = psd_ssanalysis.CCIOvr12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CCIOvr12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCCIOvr12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerCCIOvr12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCCIOvr12Months"), DbType.Decimal, temp)

        ' The MCCI-prefixed names differ from the CCI ones by a single leading letter. Because
        ' matching is by exact name, a block that reads a CCI property under an MCCI parameter
        ' name still compiles and runs, and quietly stores the wrong figure.
        If (psd_ssanalysis.MCCIUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.MCCIUnd1Month
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MCCIUnd1Month"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMCCIUnd1Month IsNot Nothing) Then
            temp = psd_ssanalysis.PerMCCIUnd1Month
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerMCCIUnd1Month"), DbType.Decimal, temp)

        If (psd_ssanalysis.MCCI1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.MCCI1To3Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MCCI1To3Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMCCI1To3Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMCCI1To3Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerMCCI1To3Months"), DbType.Decimal, temp)

        If (psd_ssanalysis.MCCI3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.MCCI3To6Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MCCI3To6Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMCCI3To6Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMCCI3To6Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerMCCI3To6Months"), DbType.Decimal, temp)

        If (psd_ssanalysis.MCCI6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.MCCI6To12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MCCI6To12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMCCI6To12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMCCI6To12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerMCCI6To12Months"), DbType.Decimal, temp)

        If (psd_ssanalysis.MCCIOvr12Months IsNot Nothing) Then
            temp = psd_ssanalysis.MCCIOvr12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MCCIOvr12Months"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerMCCIOvr12Months IsNot Nothing) Then
            temp = psd_ssanalysis.PerMCCIOvr12Months
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerMCCIOvr12Months"), DbType.Decimal, temp)

        ' PerformingLoans begins with "Per" but is the amount itself, and its percentage is
        ' PerPerformingLoans. Any code that pairs fields by stripping a "Per" prefix has to treat
        ' this name as the exception.
        If (psd_ssanalysis.PerformingLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerformingLoans
        Else
            temp = DBNull.Value
        End If
        ' No arithmetic links PerformingLoans to TotNonPerfLoans or TotalLoans in this method.
        ' Each of the three comes only from its own property.
        db.AddInParameter(cmd, db.BuildParameterName("PerformingLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerPerformingLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerPerformingLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerPerformingLoans"), DbType.Decimal, temp)

        ' The NPL-prefixed loan amounts, TotNonPerfLoans and TotalLoans are each stored as given.
        ' No sum or proportion among them is checked here.
        If (psd_ssanalysis.NPLSubStdLoans IsNot Nothing) Then
            temp = psd_ssanalysis.NPLSubStdLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NPLSubStdLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNPLSubStdLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerNPLSubStdLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerNPLSubStdLoans"), DbType.Decimal, temp)

        If (psd_ssanalysis.NPLDoubtLoans IsNot Nothing) Then
            temp = psd_ssanalysis.NPLDoubtLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NPLDoubtLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNPLDoubtLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerNPLDoubtLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerNPLDoubtLoans"), DbType.Decimal, temp)

        If (psd_ssanalysis.NPLLostLoans IsNot Nothing) Then
            temp = psd_ssanalysis.NPLLostLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NPLLostLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNPLLostLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerNPLLostLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerNPLLostLoans"), DbType.Decimal, temp)

        If (psd_ssanalysis.TotNonPerfLoans IsNot Nothing) Then
            temp = psd_ssanalysis.TotNonPerfLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TotNonPerfLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotNonPerfLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotNonPerfLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerTotNonPerfLoans"), DbType.Decimal, temp)

        If (psd_ssanalysis.TotalLoans IsNot Nothing) Then
            temp = psd_ssanalysis.TotalLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TotalLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerTotalLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerTotalLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerTotalLoans"), DbType.Decimal, temp)

        ' NPLByTotLnGross, LLPByTotLnGross, LLPByNPL and NPLByCapReserve arrive precomputed. As
        ' with the other ratios, a zero denominator upstream cannot fail this method.
        If (psd_ssanalysis.NPLByTotLnGross IsNot Nothing) Then
            temp = psd_ssanalysis.NPLByTotLnGross
        Else
            temp = DBNull.Value
        End If
        ' NPLByTotLnGross and LLPByTotLnGross both end in TotLnGross, but this insert writes no
        ' column of that name. The two ratios reach the table only as the finished values the
        ' caller set.
        db.AddInParameter(cmd, db.BuildParameterName("NPLByTotLnGross"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNPLByTotLnGross IsNot Nothing) Then
            temp = psd_ssanalysis.PerNPLByTotLnGross
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerNPLByTotLnGross"), DbType.Decimal, temp)

        If (psd_ssanalysis.LLPByTotLnGross IsNot Nothing) Then
            temp = psd_ssanalysis.LLPByTotLnGross
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LLPByTotLnGross"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLLPByTotLnGross IsNot Nothing) Then
            temp = psd_ssanalysis.PerLLPByTotLnGross
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerLLPByTotLnGross"), DbType.Decimal, temp)

        If (psd_ssanalysis.LLPByNPL IsNot Nothing) Then
            temp = psd_ssanalysis.LLPByNPL
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LLPByNPL"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLLPByNPL IsNot Nothing) Then
            temp = psd_ssanalysis.PerLLPByNPL
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerLLPByNPL"), DbType.Decimal, temp)

        If (psd_ssanalysis.NPLByCapReserve IsNot Nothing) Then
            temp = psd_ssanalysis.NPLByCapReserve
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NPLByCapReserve"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerNPLByCapReserve IsNot Nothing) Then
            temp = psd_ssanalysis.PerNPLByCapReserve
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerNPLByCapReserve"), DbType.Decimal, temp)

        If (psd_ssanalysis.LoanYield IsNot Nothing) Then
            temp = psd_ssanalysis.LoanYield
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LoanYield"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLoanYield IsNot Nothing) Then
            temp = psd_ssanalysis.PerLoanYield
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerLoanYield"), DbType.Decimal, temp)

        If (psd_ssanalysis.LoanLossChargeOff IsNot Nothing) Then
            temp = psd_ssanalysis.LoanLossChargeOff
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LoanLossChargeOff"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerLoanLossChargeOff IsNot Nothing) Then
            temp = psd_ssanalysis.PerLoanLossChargeOff
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerLoanLossChargeOff"), DbType.Decimal, temp)

        ' The CAR-prefixed values are independent of Tier1Capital and Tier2Capital in the earlier
        ' group. Nothing here copies one pair into the other or compares them.
        If (psd_ssanalysis.CARTier1Capital IsNot Nothing) Then
            temp = psd_ssanalysis.CARTier1Capital
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARTier1Capital"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARTier1Capital IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARTier1Capital
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARTier1Capital"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARTier2Capital IsNot Nothing) Then
            temp = psd_ssanalysis.CARTier2Capital
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARTier2Capital"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARTier2Capital IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARTier2Capital
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARTier2Capital"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARAdjCapital IsNot Nothing) Then
            temp = psd_ssanalysis.CARAdjCapital
        Else
            temp = DBNull.Value
        End If
        ' CARAdjCapital is not summed from CARTier1Capital and CARTier2Capital. For example, with
        ' those at 300 and 100 and CARAdjCapital at 390, the row stores 390.
        db.AddInParameter(cmd, db.BuildParameterName("CARAdjCapital"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARAdjCapital IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARAdjCapital
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARAdjCapital"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARRiskWeightAsst IsNot Nothing) Then
            temp = psd_ssanalysis.CARRiskWeightAsst
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARRiskWeightAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARRiskWeightAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARRiskWeightAsst
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARRiskWeightAsst"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARAdjCptlByRisWAsst IsNot Nothing) Then
            temp = psd_ssanalysis.CARAdjCptlByRisWAsst
        Else
            temp = DBNull.Value
        End If
        ' CARAdjCptlByRisWAsst and CARAdjCptlRatio are two separate columns. Nothing here divides
        ' CARAdjCapital by CARRiskWeightAsst to fill either of them.
        db.AddInParameter(cmd, db.BuildParameterName("CARAdjCptlByRisWAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARAdjCptlByRisWAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARAdjCptlByRisWAsst
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARAdjCptlByRisWAsst"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARAdjCptlRatio IsNot Nothing) Then
            temp = psd_ssanalysis.CARAdjCptlRatio
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARAdjCptlRatio"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARAdjCptlRatio IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARAdjCptlRatio
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARAdjCptlRatio"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARTotFxdAsstByCptl IsNot Nothing) Then
            temp = psd_ssanalysis.CARTotFxdAsstByCptl
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARTotFxdAsstByCptl"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARTotFxdAsstByCptl IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARTotFxdAsstByCptl
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARTotFxdAsstByCptl"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARTCptlFormRatio IsNot Nothing) Then
            temp = psd_ssanalysis.CARTCptlFormRatio
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARTCptlFormRatio"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARTCptlFormRatio IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARTCptlFormRatio
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARTCptlFormRatio"), DbType.Decimal, temp)

        If (psd_ssanalysis.CARTDividPayout IsNot Nothing) Then
            temp = psd_ssanalysis.CARTDividPayout
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CARTDividPayout"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerCARTDividPayout IsNot Nothing) Then
            temp = psd_ssanalysis.PerCARTDividPayout
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerCARTDividPayout"), DbType.Decimal, temp)

        ' The EB-prefixed values are written as supplied. EBCommisions must keep that spelling,
        ' because it is the name used in the property, the column and the parameter alike.
        If (psd_ssanalysis.EBFundBased IsNot Nothing) Then
            temp = psd_ssanalysis.EBFundBased
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EBFundBased"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerEBFundBased IsNot Nothing) Then
            temp = psd_ssanalysis.PerEBFundBased
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerEBFundBased"), DbType.Decimal, temp)

        If (psd_ssanalysis.EBForeignExchange IsNot Nothing) Then
            temp = psd_ssanalysis.EBForeignExchange
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EBForeignExchange"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerEBForeignExchange IsNot Nothing) Then
            temp = psd_ssanalysis.PerEBForeignExchange
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerEBForeignExchange"), DbType.Decimal, temp)

        If (psd_ssanalysis.EBCommisions IsNot Nothing) Then
            temp = psd_ssanalysis.EBCommisions
        Else
            temp = DBNull.Value
        End If
        ' EBCommisions has a single s before "ions", while INCSTCommissions has two. Both
        ' spellings are fixed names, and renaming one has no effect on the other.
        db.AddInParameter(cmd, db.BuildParameterName("EBCommisions"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerEBCommisions IsNot Nothing) Then
            temp = psd_ssanalysis.PerEBCommisions
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerEBCommisions"), DbType.Decimal, temp)

        If (psd_ssanalysis.EBFeesOther IsNot Nothing) Then
            temp = psd_ssanalysis.EBFeesOther
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EBFeesOther"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerEBFeesOther IsNot Nothing) Then
            temp = psd_ssanalysis.PerEBFeesOther
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerEBFeesOther"), DbType.Decimal, temp)

        ' SIAvgEmployees is sent as Decimal like every other figure, so a fractional value is
        ' passed through unchanged. Any rounding is decided by the column's scale, not by this
        ' method.
        If (psd_ssanalysis.SIAvgEmployees IsNot Nothing) Then
            temp = psd_ssanalysis.SIAvgEmployees
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SIAvgEmployees"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSIAvgEmployees IsNot Nothing) Then
            temp = psd_ssanalysis.PerSIAvgEmployees
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerSIAvgEmployees"), DbType.Decimal, temp)

        If (psd_ssanalysis.SIAvgStaffCTC IsNot Nothing) Then
            temp = psd_ssanalysis.SIAvgStaffCTC
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SIAvgStaffCTC"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSIAvgStaffCTC IsNot Nothing) Then
            temp = psd_ssanalysis.PerSIAvgStaffCTC
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerSIAvgStaffCTC"), DbType.Decimal, temp)

        If (psd_ssanalysis.SINetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.SINetEarnings
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SINetEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSINetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.PerSINetEarnings
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerSINetEarnings"), DbType.Decimal, temp)

        If (psd_ssanalysis.SICTCByNetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.SICTCByNetEarnings
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SICTCByNetEarnings"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSICTCByNetEarnings IsNot Nothing) Then
            temp = psd_ssanalysis.PerSICTCByNetEarnings
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerSICTCByNetEarnings"), DbType.Decimal, temp)

        If (psd_ssanalysis.SICTCByOpExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.SICTCByOpExpenses
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SICTCByOpExpenses"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerSICTCByOpExpenses IsNot Nothing) Then
            temp = psd_ssanalysis.PerSICTCByOpExpenses
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerSICTCByOpExpenses"), DbType.Decimal, temp)

        ' The IR-prefixed names are used exactly as they stand. Each must be identical in the
        ' property, the column list and the placeholder, however unusual it is, because nothing
        ' maps between different spellings.
        If (psd_ssanalysis.IRCAAdjCptWeiAsst IsNot Nothing) Then
            temp = psd_ssanalysis.IRCAAdjCptWeiAsst
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRCAAdjCptWeiAsst"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRCAAdjCptWeiAsst IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRCAAdjCptWeiAsst
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRCAAdjCptWeiAsst"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRCATier1Cpt IsNot Nothing) Then
            temp = psd_ssanalysis.IRCATier1Cpt
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRCATier1Cpt"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRCATier1Cpt IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRCATier1Cpt
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRCATier1Cpt"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRANPLByLoans IsNot Nothing) Then
            temp = psd_ssanalysis.IRANPLByLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRANPLByLoans"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRANPLByLoans IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRANPLByLoans
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRANPLByLoans"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRALLProvByLn IsNot Nothing) Then
            temp = psd_ssanalysis.IRALLProvByLn
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRALLProvByLn"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRALLProvByLn IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRALLProvByLn
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRALLProvByLn"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLLProvByNPLn IsNot Nothing) Then
            temp = psd_ssanalysis.IRLLProvByNPLn
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLLProvByNPLn"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLLProvByNPLn IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLLProvByNPLn
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLLProvByNPLn"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLLAByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.IRLLAByTotDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLLAByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLLAByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLLAByTotDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLLAByTotDep"), DbType.Decimal, temp)

        ' IRLTotLnBy is stored under that exact name. Renaming it in only one of the three places
        ' breaks the insert at execution time rather than at compile time.
        If (psd_ssanalysis.IRLTotLnBy IsNot Nothing) Then
            temp = psd_ssanalysis.IRLTotLnBy
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLTotLnBy"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLTotLnBy IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLTotLnBy
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLTotLnBy"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLDDByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.IRLDDByTotDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLDDByTotDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLDDByTotDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLDDByTotDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLDDByTotDep"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLSaveDep IsNot Nothing) Then
            temp = psd_ssanalysis.IRLSaveDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLSaveDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLSaveDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLSaveDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLSaveDep"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLTimeDep IsNot Nothing) Then
            temp = psd_ssanalysis.IRLTimeDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLTimeDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLTimeDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLTimeDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLTimeDep"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLPubSecDep IsNot Nothing) Then
            temp = psd_ssanalysis.IRLPubSecDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLPubSecDep"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLPubSecDep IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLPubSecDep
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLPubSecDep"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLCBNLR IsNot Nothing) Then
            temp = psd_ssanalysis.IRLCBNLR
        Else
            temp = DBNull.Value
        End If
        ' IRLCBNLR and IRLCBNCRes share the same start and differ only in their endings. Each has
        ' its own property, column and placeholder.
        db.AddInParameter(cmd, db.BuildParameterName("IRLCBNLR"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLCBNLR IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLCBNLR
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLCBNLR"), DbType.Decimal, temp)

        If (psd_ssanalysis.IRLCBNCRes IsNot Nothing) Then
            temp = psd_ssanalysis.IRLCBNCRes
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IRLCBNCRes"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIRLCBNCRes IsNot Nothing) Then
            temp = psd_ssanalysis.PerIRLCBNCRes
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIRLCBNCRes"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPROE IsNot Nothing) Then
            temp = psd_ssanalysis.IREPROE
        Else
            temp = DBNull.Value
        End If
        ' IREPROE and IREPROA differ only in the last letter. A block copied between them must
        ' change the property and the parameter name together.
        db.AddInParameter(cmd, db.BuildParameterName("IREPROE"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPROE IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPROE
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPROE"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPROA IsNot Nothing) Then
            temp = psd_ssanalysis.IREPROA
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IREPROA"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPROA IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPROA
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPROA"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPNIM IsNot Nothing) Then
            temp = psd_ssanalysis.IREPNIM
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IREPNIM"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPNIM IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPNIM
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPNIM"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPOpExp IsNot Nothing) Then
            temp = psd_ssanalysis.IREPOpExp
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IREPOpExp"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPOpExp IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPOpExp
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPOpExp"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPGrossEarn IsNot Nothing) Then
            temp = psd_ssanalysis.IREPGrossEarn
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IREPGrossEarn"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPGrossEarn IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPGrossEarn
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPGrossEarn"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPStaffCTC IsNot Nothing) Then
            temp = psd_ssanalysis.IREPStaffCTC
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("IREPStaffCTC"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPStaffCTC IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPStaffCTC
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPStaffCTC"), DbType.Decimal, temp)

        If (psd_ssanalysis.IREPEarnPerShare IsNot Nothing) Then
            temp = psd_ssanalysis.IREPEarnPerShare
        Else
            temp = DBNull.Value
        End If
        ' IREPEarnPerShare is bound as Decimal like its neighbours. A value such as 1.875
        ' therefore keeps all three decimal places on the way to the server, and the column's
        ' scale then decides what is kept.
        db.AddInParameter(cmd, db.BuildParameterName("IREPEarnPerShare"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerIREPEarnPerShare IsNot Nothing) Then
            temp = psd_ssanalysis.PerIREPEarnPerShare
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerIREPEarnPerShare"), DbType.Decimal, temp)

        ' The BR-prefixed scores, BRQuantScore, BRQltyScore and BRRating are stored as supplied.
        ' None of them is combined or derived from the others in this method.
        If (psd_ssanalysis.BRCaptAdeq IsNot Nothing) Then
            temp = psd_ssanalysis.BRCaptAdeq
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRCaptAdeq"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRCaptAdeq IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRCaptAdeq
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRCaptAdeq"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRAsstQuty IsNot Nothing) Then
            temp = psd_ssanalysis.BRAsstQuty
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRAsstQuty"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRAsstQuty IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRAsstQuty
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRAsstQuty"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRLiquidity IsNot Nothing) Then
            temp = psd_ssanalysis.BRLiquidity
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRLiquidity"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRLiquidity IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRLiquidity
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRLiquidity"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRProfitability IsNot Nothing) Then
            temp = psd_ssanalysis.BRProfitability
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRProfitability"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRProfitability IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRProfitability
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRProfitability"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRContLiab IsNot Nothing) Then
            temp = psd_ssanalysis.BRContLiab
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRContLiab"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRContLiab IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRContLiab
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRContLiab"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRQuantScore IsNot Nothing) Then
            temp = psd_ssanalysis.BRQuantScore
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRQuantScore"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRQuantScore IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRQuantScore
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRQuantScore"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRMngQuality IsNot Nothing) Then
            temp = psd_ssanalysis.BRMngQuality
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRMngQuality"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRMngQuality IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRMngQuality
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRMngQuality"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRPubConf IsNot Nothing) Then
            temp = psd_ssanalysis.BRPubConf
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRPubConf"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRPubConf IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRPubConf
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRPubConf"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRMrktDom IsNot Nothing) Then
            temp = psd_ssanalysis.BRMrktDom
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRMrktDom"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRMrktDom IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRMrktDom
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRMrktDom"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRQltyOfFin IsNot Nothing) Then
            temp = psd_ssanalysis.BRQltyOfFin
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRQltyOfFin"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRQltyOfFin IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRQltyOfFin
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRQltyOfFin"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRExRating IsNot Nothing) Then
            temp = psd_ssanalysis.BRExRating
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRExRating"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRExRating IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRExRating
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRExRating"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRStPrBeh IsNot Nothing) Then
            temp = psd_ssanalysis.BRStPrBeh
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRStPrBeh"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRStPrBeh IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRStPrBeh
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRStPrBeh"), DbType.Decimal, temp)

        If (psd_ssanalysis.BRQltyScore IsNot Nothing) Then
            temp = psd_ssanalysis.BRQltyScore
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRQltyScore"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRQltyScore IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRQltyScore
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PerBRQltyScore"), DbType.Decimal, temp)

        ' BRRating is bound as Decimal, so it can only carry a numeric value. A value outside the
        ' column's precision fails the whole insert.
        If (psd_ssanalysis.BRRating IsNot Nothing) Then
            temp = psd_ssanalysis.BRRating
        Else
            temp = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BRRating"), DbType.Decimal, temp)
        If (psd_ssanalysis.PerBRRating IsNot Nothing) Then
            temp = psd_ssanalysis.PerBRRating
        Else
            temp = DBNull.Value
        End If
        ' PerBRRating is the last Decimal parameter. The four audit parameters after it use Int32
        ' and DateTime instead.
        db.AddInParameter(cmd, db.BuildParameterName("PerBRRating"), DbType.Decimal, temp)

        ' The four audit values are taken from the object like every other field. This method does
        ' not stamp the current user or time, so an unset CreatedBy or CreatedOn is stored as
        ' NULL.
        If (psd_ssanalysis.CreatedBy IsNot Nothing) Then
            ' psd_ssanalysis is only read in this method. Nothing is written back to it, not even
            ' the new identity, which reaches the caller only through SSAnalysisId.
            temp = psd_ssanalysis.CreatedBy
        Else
            temp = DBNull.Value
        End If
        ' CreatedBy is sent as Int32, the same type as BankId. As with BankId, any constraint on
        ' the column is checked only when the command executes.
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, temp)
        ' This is the same two-part test as for AnalysisDate. AndAlso keeps .Value from being read
        ' on an empty CreatedOn.
        If (psd_ssanalysis.CreatedOn IsNot Nothing AndAlso psd_ssanalysis.CreatedOn.Value <> DateTime.MinValue) Then
            ' CreatedOn is sent with its time of day. The datetime rounding to steps of about
            ' 1/300 of a second applies here as it does to AnalysisDate.
            temp = psd_ssanalysis.CreatedOn
        Else
            temp = DBNull.Value
        End If
        ' CreatedOn uses the same datetime mapping as AnalysisDate, so a value before 1753 fails
        ' the insert and leaves SSAnalysisId unchanged.
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, temp)

        ' On insert, LastModifiedBy and LastModifiedOn are also whatever the caller set. Nothing
        ' here copies the Created values into them.
        If (psd_ssanalysis.LastModifiedBy IsNot Nothing) Then
            temp = psd_ssanalysis.LastModifiedBy
        Else
            temp = DBNull.Value
        End If
        ' LastModifiedBy is bound as Int32, like CreatedBy and BankId, so it can only carry an
        ' integer identifier.
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, temp)
        ' This uses the same test as CreatedOn. For example, a caller that sets CreatedOn but
        ' leaves LastModifiedOn at DateTime.MinValue gets a row with CreatedOn filled and
        ' LastModifiedOn NULL.
        If (psd_ssanalysis.LastModifiedOn IsNot Nothing AndAlso psd_ssanalysis.LastModifiedOn.Value <> DateTime.MinValue) Then
            temp = psd_ssanalysis.LastModifiedOn
        Else
            temp = DBNull.Value
        End If
        ' This is the last parameter. The command now carries 414 input parameters, one for each
        ' placeholder. The new identity comes back through the select's result set, not through an
        ' output parameter.
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, temp)

        ' Up to this point the method only builds text and parameter objects in memory and has not
        ' used any connection. An exception raised above this line, such as a
        ' NullReferenceException from a psd_ssanalysis that is Nothing, therefore leaves no row
        ' behind and SSAnalysisId unchanged.
        Try
            ' Without a transaction, Enterprise Library opens a connection for this one call, and
            ' the Finally block below makes sure it ends up closed.
            If transaction Is Nothing Then
                ' Without a transaction the statement runs in autocommit mode, so the row is
                ' committed as soon as the insert completes, before the identifier is converted.
                ' ExecuteScalar returns the first column of the first row of the first result set.
                ' The insert returns no result set, so that value is the scope_identity() value.
                ' The server sends scope_identity() as numeric(38,0), which arrives as a Decimal,
                ' and CInt narrows it to Integer. For example, a new identity of 1500 arrives as
                ' 1500D and is stored as 1500. A value above 2147483647 makes CInt raise
                ' OverflowException after the row has already been committed.
                SSAnalysisId = CInt(db.ExecuteScalar(cmd))
            Else
                ' With a transaction, the command runs on the transaction's connection, so the new
                ' row stays uncommitted until the caller commits. If the caller rolls back, the
                ' row disappears but SSAnalysisId keeps the returned number, and SQL Server does
                ' not hand that identity value out again. The same CInt narrowing and overflow
                ' rule applies as in the branch above.
                SSAnalysisId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            ' Any failure in either execution branch reaches the caller as the same exception
            ' object, and the Finally block runs first. SSAnalysisId is assigned only when
            ' ExecuteScalar returns and CInt succeeds, so on failure the caller's variable still
            ' holds whatever it held before the call.
            Throw ex
        Finally
            ' The close runs only when this method supplied the connection. With a transaction,
            ' the connection belongs to the transaction and the caller, who still needs it for
            ' further commands and for commit or rollback. Closing it here would break that unit
            ' of work.
            If transaction Is Nothing Then
                ' The Nothing test covers a command that never received a connection because
                ' execution failed before one was assigned. The state test stops a connection that
                ' is already closed from being closed again.
                If ((cmd.Connection IsNot Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open)) Then
                    ' Close leaves the connection object reusable. With ADO.NET connection
                    ' pooling, which SqlClient enables by default, the underlying connection
                    ' returns to the pool for the next call that uses the same connection string.
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Sub

End Class
End Namespace
