Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the MDI Form Designer
    'It can be modified using the MDI Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator71 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChartOfAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoansToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationCMDMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationRestructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationHousingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationCarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplication2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationModifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationWithBenefitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanApplicationWithShareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoanClosingStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanReleasedStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.CashCollectionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashCollectionWithReprintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchPaymentPDCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollectionListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.CashDisbursementmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashDisbursementCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashDisbursementCashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator()
        Me.JournalVoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALVATIAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavingsInterestTransToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosingEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PurchaseJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.WithdrawalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithdrawalHoldOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithdrawalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ForwardBalanceLoanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.BankReconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.VerificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerificationDesign2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerification3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerification4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerification5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerification7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountVerification8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator69 = New System.Windows.Forms.ToolStripSeparator()
        Me.DailyCashPositionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailySavingsDepositToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailyLoanReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator74 = New System.Windows.Forms.ToolStripSeparator()
        Me.CashReceiptJournalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJPerCollectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJDailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJMonthlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJMonthlyDetailedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJMonthlyDetailed2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJPerDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.CRJDailyDesign2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJCollectionSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashDisbursementJournalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDJDailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.CDJMonthlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDJMonthly2PageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDJMonthlyDetailedTwoPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDJMonthlyDetailedCheckSortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.IssuedCheckNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator62 = New System.Windows.Forms.ToolStripSeparator()
        Me.PCFSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.PurchaseJournalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesJournalBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneralJournalToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GJDailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralJournalMonthlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralJournalPerDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.WithdrawalsPerTellerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator63 = New System.Windows.Forms.ToolStripSeparator()
        Me.ZALVATIADailyReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralLedgerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralLedgerDetailedAllAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralLedgerMonthlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralLedgerPerTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralLedgerMonthlySummarizedDailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.FinancialStatementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sheet1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancialConditionYearlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeAndExpenseYearlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sheet2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancialConditionConsolidatedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sheet3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancialConditionConsolidatedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GRFUnrealizedGainSetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndividedProfitsSetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherAssetsSetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLiabilitiesSetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsolidatedSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DueFromToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancialStatementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfFinancialConditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfFinancialConditionYearlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfFinancialConditionConsolidatedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatementOfIncomeAndExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScheduleOfLoansReceivableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancialConditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComparativeBalanceSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalSheetYearlyCompToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalSheetYearlyCompSumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceSheetConsolidatedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceSheetConsolidated2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator60 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatementOfOperationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementMonthlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfOperationYearlyComparativeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementYearlyCompSumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfOperationWithRangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrialBalanceDailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrialBalanceDetailedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.FinancialConditionFiscalYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfOperationFiscalYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfOperationWithRangeFiscalYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoanMonitoringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllMatureLoansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaturedLoansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoMovementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoDeductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnderDeductionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverDeductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemMonthlyMaturingLoans = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyLoanReleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoanPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanBalanceSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanBalanceOverPaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanBalanceMultiColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleOfLoansReceivableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgingOfReceivablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgingOfReceivables2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgingOfReceivables3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsRecOneDayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountReceivableAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ARAWithAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherPayablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanBalancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForwardBalanceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountBalancePerTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountBalanceMultiColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountBalanceMultiColumnsWithGenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator64 = New System.Windows.Forms.ToolStripSeparator()
        Me.DebitAccountBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitAccountBalancePerTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitAccountBalanceMultiColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoanAccountsBalanceMultiColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemberLedgerPrintingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemberLedgerPrinting2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MembersListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientList2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BirthdayListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientListNoMembershipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientListBIRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator()
        Me.AuditTrailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.BIRRequirementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CRJMonthlyDetailedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDJMonthlyDetailedOnePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralJournalMonthlyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralLedgerDetailedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OthersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalPremiumReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalPremiumReportWithLoanTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator68 = New System.Windows.Forms.ToolStripSeparator()
        Me.TotalMonthlyPremiumReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalMonthlyPremiumForReloanReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnInterfaceSummarizedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DocumentIssuanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckIssuanceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AccountSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitAccountSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsolidatedReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GRFUnrealizedGainSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherAssetsSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherLiabilitiesSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndividedProfitsSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoanSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoanChargesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.FiscalYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintingSetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomPrintingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.WitdrawalSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShareCapitalSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.SavingsDepositSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeDepositSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateImageTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TransactionCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnpostedTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.UserLogListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToTransaction2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetrieveDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4800ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4800IRColumnAddedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4800EmailAdjustedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4800AddProjectToCollectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4600IndividualHoldoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4600MenuOptionsVerificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4600MenuOptionsVerificationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4500ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4501SignatoriesPerProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4501OtherAssetsSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4502UndividedProfitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version5402ConsolidatedInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4503DueFromToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4400ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4401AddPhilhealthFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4391ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add2DigitsToDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4390ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNewUserAccessLoanBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ORPrintingReprintStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HoldOutAmountWithdrawalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HealthCareFieldOnClientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelledCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4380ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateDecliningLoanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4371ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4375LedgerPrintingTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4374AddedCollectorToClientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4373ModifiedExplanationTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator75 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4371AddedShareToLoanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4372ModifiedAdditionalFieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate4361ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4362DateClosedAddedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate43ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4361PrivacyAccountAccesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4361HeadAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4360AddDecimalToInterestRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4350CollectionListParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4347SalesJournalTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4344PurchaseJournalTransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4340AddedPasswordFieldToClientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4329AddedAccountVerificatio3MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4328PettyCashFundTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4327SavingsInterestDocAddedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4320VariableValueAdjustedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4320TranSummaryFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator76 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4319BankReconToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4319AuditTrailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4316LoanWithBenefitsDeductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator77 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4304AddLastNameInNotFoundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4302ItemExplanationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4301LoanApplicationCarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4300LoanApplicationHousingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator67 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatabaseUpdate42ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4294TransCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator66 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4291GL3rdLevelIndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4291ShortNameUniqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4291ProjectDescriptionExpandedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator65 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4254MenuOptionBatchPDCPaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4248ImportForBillingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4246SavingsInterest3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4244InterestDiminishingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4243SubscribedCapitalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4241MenuOptionCollection3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4239InitialSetupModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4234PDCAddServiceFeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4230NewDocZALVATIAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4228LoanMigrationGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4224MenuOptionCollection2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator59 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4203MenuOptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4211PDCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4204ServiceAmountSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatabaseUpdate4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4197LoanVoucherStoredProcedureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4196LoanAmortizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4194LoanServiceFeeAddOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4187EventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4186SubAccountStoredProcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4186ReportColumnInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4176DamayanMemberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4169DividendStoredToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4168DividendExtraFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4160ClientMigrationNameAdjustToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4160LoanChargesDaysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4159AdjustedAmortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4156PrintingSetupMarginDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4155SavingsTimeTagOnGLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.Version4153WithdrawalShareOnGLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version4153TermsTypeLoanChargesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.UtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateMembersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Report1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseUpdate5000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version5000ModifiedUsersTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version5000AddUserEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Version5000ClientPasswordModifiedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComputationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavingsInterestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavingsInterest2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavingsInterest3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavingsInterestAccruedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator70 = New System.Windows.Forms.ToolStripSeparator()
        Me.SavingsInterestTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.DividendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DividendComputationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatronageRefundComputationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatronageRefundComputationNoReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.DitributeDividendPatrefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistributeDividendPatref2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.DamayanDistributionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuAdjustmentGenerator = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdjustmentGeneratorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdjustmentGeneratorHomeownerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventsToolsStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventsRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrecinctToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttendanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttendancePerPrecinctToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.CandidatePositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElectionBallotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.ElectionWinnersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComputerRegistrationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerRegistrationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForLatestUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadLatestVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CitrusGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectPrintingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusServer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PortNumber = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusCompany = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusProject = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusValidDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusUserNumber = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusPlan = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusInitial = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.WithdrawalHoldOut2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.TransactionToolStripMenuItem, Me.VerificationToolStripMenuItem, Me.ReportToolStripMenuItem, Me.SetupToolStripMenuItem, Me.ToolsMenu, Me.DatabaseToolStripMenuItem, Me.ComputationToolStripMenuItem, Me.EventsToolsStripMenu, Me.RegistrationToolStripMenuItem, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1284, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginToolStripMenuItem, Me.SelectProjectToolStripMenuItem, Me.ToolStripSeparator71, Me.ChartOfAccountsToolStripMenuItem, Me.ClientsToolStripMenuItem, Me.ToolStripSeparator52, Me.ExitToolStripMenuItem, Me.LogoutToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'LoginToolStripMenuItem
        '
        Me.LoginToolStripMenuItem.Name = "LoginToolStripMenuItem"
        Me.LoginToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LoginToolStripMenuItem.Text = "Login"
        '
        'SelectProjectToolStripMenuItem
        '
        Me.SelectProjectToolStripMenuItem.Name = "SelectProjectToolStripMenuItem"
        Me.SelectProjectToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SelectProjectToolStripMenuItem.Text = "Select Project"
        '
        'ToolStripSeparator71
        '
        Me.ToolStripSeparator71.Name = "ToolStripSeparator71"
        Me.ToolStripSeparator71.Size = New System.Drawing.Size(167, 6)
        '
        'ChartOfAccountsToolStripMenuItem
        '
        Me.ChartOfAccountsToolStripMenuItem.Name = "ChartOfAccountsToolStripMenuItem"
        Me.ChartOfAccountsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ChartOfAccountsToolStripMenuItem.Text = "Chart of Accounts"
        '
        'ClientsToolStripMenuItem
        '
        Me.ClientsToolStripMenuItem.Name = "ClientsToolStripMenuItem"
        Me.ClientsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ClientsToolStripMenuItem.Text = "Clients"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(167, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LogoutToolStripMenuItem.Text = "Logout"
        Me.LogoutToolStripMenuItem.Visible = False
        '
        'TransactionToolStripMenuItem
        '
        Me.TransactionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoansToolStripMenuItem2, Me.AccountRegisterToolStripMenuItem, Me.ToolStripSeparator11, Me.CashCollectionToolStripMenuItem1, Me.ToolStripSeparator54, Me.CashDisbursementmenu, Me.ToolStripSeparator55, Me.JournalVoucherToolStripMenuItem, Me.ToolStripSeparator9, Me.PurchaseJournalToolStripMenuItem, Me.SalesJournalToolStripMenuItem, Me.ToolStripSeparator20, Me.WithdrawalToolStripMenuItem1, Me.ToolStripSeparator1, Me.ForwardBalanceLoanToolStripMenuItem, Me.ToolStripSeparator18, Me.BankReconToolStripMenuItem, Me.ToolStripSeparator26})
        Me.TransactionToolStripMenuItem.Name = "TransactionToolStripMenuItem"
        Me.TransactionToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.TransactionToolStripMenuItem.Text = "&Transaction"
        '
        'LoansToolStripMenuItem2
        '
        Me.LoansToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoanApplicationToolStripMenuItem, Me.LoanApplicationCMDMToolStripMenuItem, Me.LoanApplicationRestructureToolStripMenuItem, Me.LoanApplicationHousingToolStripMenuItem, Me.LoanApplicationCarToolStripMenuItem, Me.LoanApplication2ToolStripMenuItem, Me.LoanApplicationModifiedToolStripMenuItem, Me.LoanApplicationWithBenefitsToolStripMenuItem, Me.LoanApplicationWithShareToolStripMenuItem, Me.ToolStripSeparator4, Me.LoanClosingStatusToolStripMenuItem, Me.LoanReleasedStatusToolStripMenuItem})
        Me.LoansToolStripMenuItem2.Name = "LoansToolStripMenuItem2"
        Me.LoansToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.LoansToolStripMenuItem2.Text = "Loans"
        '
        'LoanApplicationToolStripMenuItem
        '
        Me.LoanApplicationToolStripMenuItem.Name = "LoanApplicationToolStripMenuItem"
        Me.LoanApplicationToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationToolStripMenuItem.Text = "Loan Application"
        '
        'LoanApplicationCMDMToolStripMenuItem
        '
        Me.LoanApplicationCMDMToolStripMenuItem.Name = "LoanApplicationCMDMToolStripMenuItem"
        Me.LoanApplicationCMDMToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationCMDMToolStripMenuItem.Text = "Loan Application - ZALVATIA"
        '
        'LoanApplicationRestructureToolStripMenuItem
        '
        Me.LoanApplicationRestructureToolStripMenuItem.Name = "LoanApplicationRestructureToolStripMenuItem"
        Me.LoanApplicationRestructureToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationRestructureToolStripMenuItem.Text = "Loan Application -Restructure"
        '
        'LoanApplicationHousingToolStripMenuItem
        '
        Me.LoanApplicationHousingToolStripMenuItem.Name = "LoanApplicationHousingToolStripMenuItem"
        Me.LoanApplicationHousingToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationHousingToolStripMenuItem.Text = "Loan Application - Housing"
        '
        'LoanApplicationCarToolStripMenuItem
        '
        Me.LoanApplicationCarToolStripMenuItem.Name = "LoanApplicationCarToolStripMenuItem"
        Me.LoanApplicationCarToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationCarToolStripMenuItem.Text = "Loan Application - Car"
        '
        'LoanApplication2ToolStripMenuItem
        '
        Me.LoanApplication2ToolStripMenuItem.Name = "LoanApplication2ToolStripMenuItem"
        Me.LoanApplication2ToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplication2ToolStripMenuItem.Text = "Loan Application - 2"
        Me.LoanApplication2ToolStripMenuItem.Visible = False
        '
        'LoanApplicationModifiedToolStripMenuItem
        '
        Me.LoanApplicationModifiedToolStripMenuItem.Name = "LoanApplicationModifiedToolStripMenuItem"
        Me.LoanApplicationModifiedToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationModifiedToolStripMenuItem.Text = "Loan Application - Modified Interest"
        Me.LoanApplicationModifiedToolStripMenuItem.Visible = False
        '
        'LoanApplicationWithBenefitsToolStripMenuItem
        '
        Me.LoanApplicationWithBenefitsToolStripMenuItem.Name = "LoanApplicationWithBenefitsToolStripMenuItem"
        Me.LoanApplicationWithBenefitsToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationWithBenefitsToolStripMenuItem.Text = "Loan Application - With Benefits Deduction"
        Me.LoanApplicationWithBenefitsToolStripMenuItem.Visible = False
        '
        'LoanApplicationWithShareToolStripMenuItem
        '
        Me.LoanApplicationWithShareToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.LoanApplicationWithShareToolStripMenuItem.Name = "LoanApplicationWithShareToolStripMenuItem"
        Me.LoanApplicationWithShareToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanApplicationWithShareToolStripMenuItem.Text = "Loan Application - With Share"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(300, 6)
        '
        'LoanClosingStatusToolStripMenuItem
        '
        Me.LoanClosingStatusToolStripMenuItem.Name = "LoanClosingStatusToolStripMenuItem"
        Me.LoanClosingStatusToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanClosingStatusToolStripMenuItem.Text = "Loan Closing Status"
        '
        'LoanReleasedStatusToolStripMenuItem
        '
        Me.LoanReleasedStatusToolStripMenuItem.Name = "LoanReleasedStatusToolStripMenuItem"
        Me.LoanReleasedStatusToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.LoanReleasedStatusToolStripMenuItem.Text = "For Loan Releasing Monitor"
        '
        'AccountRegisterToolStripMenuItem
        '
        Me.AccountRegisterToolStripMenuItem.Name = "AccountRegisterToolStripMenuItem"
        Me.AccountRegisterToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AccountRegisterToolStripMenuItem.Text = "Account Register"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(161, 6)
        '
        'CashCollectionToolStripMenuItem1
        '
        Me.CashCollectionToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CashCollectionToolStripMenuItem, Me.CashCollectionWithReprintToolStripMenuItem, Me.BatchPaymentPDCToolStripMenuItem, Me.CollectionListToolStripMenuItem})
        Me.CashCollectionToolStripMenuItem1.Name = "CashCollectionToolStripMenuItem1"
        Me.CashCollectionToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.CashCollectionToolStripMenuItem1.Text = "Cash Collection"
        '
        'CashCollectionToolStripMenuItem
        '
        Me.CashCollectionToolStripMenuItem.Name = "CashCollectionToolStripMenuItem"
        Me.CashCollectionToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CashCollectionToolStripMenuItem.Text = "Cash Collection"
        '
        'CashCollectionWithReprintToolStripMenuItem
        '
        Me.CashCollectionWithReprintToolStripMenuItem.Name = "CashCollectionWithReprintToolStripMenuItem"
        Me.CashCollectionWithReprintToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CashCollectionWithReprintToolStripMenuItem.Text = "Cash Collection - With Reprint"
        Me.CashCollectionWithReprintToolStripMenuItem.ToolTipText = "License Key Required"
        Me.CashCollectionWithReprintToolStripMenuItem.Visible = False
        '
        'BatchPaymentPDCToolStripMenuItem
        '
        Me.BatchPaymentPDCToolStripMenuItem.Name = "BatchPaymentPDCToolStripMenuItem"
        Me.BatchPaymentPDCToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.BatchPaymentPDCToolStripMenuItem.Text = "Batch PDC Payment"
        '
        'CollectionListToolStripMenuItem
        '
        Me.CollectionListToolStripMenuItem.Name = "CollectionListToolStripMenuItem"
        Me.CollectionListToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CollectionListToolStripMenuItem.Text = "Collection List"
        '
        'ToolStripSeparator54
        '
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        Me.ToolStripSeparator54.Size = New System.Drawing.Size(161, 6)
        '
        'CashDisbursementmenu
        '
        Me.CashDisbursementmenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CashDisbursementCheckToolStripMenuItem, Me.CashDisbursementCashToolStripMenuItem})
        Me.CashDisbursementmenu.Name = "CashDisbursementmenu"
        Me.CashDisbursementmenu.Size = New System.Drawing.Size(164, 22)
        Me.CashDisbursementmenu.Text = "Disbursement"
        '
        'CashDisbursementCheckToolStripMenuItem
        '
        Me.CashDisbursementCheckToolStripMenuItem.Name = "CashDisbursementCheckToolStripMenuItem"
        Me.CashDisbursementCheckToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CashDisbursementCheckToolStripMenuItem.Text = "Disbursement - Check"
        '
        'CashDisbursementCashToolStripMenuItem
        '
        Me.CashDisbursementCashToolStripMenuItem.Name = "CashDisbursementCashToolStripMenuItem"
        Me.CashDisbursementCashToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CashDisbursementCashToolStripMenuItem.Text = "Disbursement - Cash"
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        Me.ToolStripSeparator55.Size = New System.Drawing.Size(161, 6)
        '
        'JournalVoucherToolStripMenuItem
        '
        Me.JournalVoucherToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JournalToolStripMenuItem, Me.ZALVATIAToolStripMenuItem, Me.SavingsInterestTransToolStripMenuItem, Me.ClosingEntryToolStripMenuItem})
        Me.JournalVoucherToolStripMenuItem.Name = "JournalVoucherToolStripMenuItem"
        Me.JournalVoucherToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.JournalVoucherToolStripMenuItem.Text = "Journal Voucher"
        '
        'JournalToolStripMenuItem
        '
        Me.JournalToolStripMenuItem.Name = "JournalToolStripMenuItem"
        Me.JournalToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.JournalToolStripMenuItem.Text = "Journal Voucher"
        '
        'ZALVATIAToolStripMenuItem
        '
        Me.ZALVATIAToolStripMenuItem.Name = "ZALVATIAToolStripMenuItem"
        Me.ZALVATIAToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ZALVATIAToolStripMenuItem.Text = "DM/CM"
        '
        'SavingsInterestTransToolStripMenuItem
        '
        Me.SavingsInterestTransToolStripMenuItem.Name = "SavingsInterestTransToolStripMenuItem"
        Me.SavingsInterestTransToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SavingsInterestTransToolStripMenuItem.Text = "Savings Interest"
        '
        'ClosingEntryToolStripMenuItem
        '
        Me.ClosingEntryToolStripMenuItem.Name = "ClosingEntryToolStripMenuItem"
        Me.ClosingEntryToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ClosingEntryToolStripMenuItem.Text = "Closing Entry"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(161, 6)
        '
        'PurchaseJournalToolStripMenuItem
        '
        Me.PurchaseJournalToolStripMenuItem.Name = "PurchaseJournalToolStripMenuItem"
        Me.PurchaseJournalToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
