Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the MDI Form Designer
    'It can be modified using the MDI Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'PurchaseJournalToolStripMenuItem
        '
        Me.PurchaseJournalToolStripMenuItem.Text = "Purchase Journal"
        '
        'SalesJournalToolStripMenuItem
        '
        Me.SalesJournalToolStripMenuItem.Name = "SalesJournalToolStripMenuItem"
        Me.SalesJournalToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SalesJournalToolStripMenuItem.Text = "Sales Journal"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(161, 6)
        '
        'WithdrawalToolStripMenuItem1
        '
        Me.WithdrawalToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WithdrawalHoldOutToolStripMenuItem, Me.WithdrawalToolStripMenuItem, Me.WithdrawalHoldOut2ToolStripMenuItem})
        Me.WithdrawalToolStripMenuItem1.Name = "WithdrawalToolStripMenuItem1"
        Me.WithdrawalToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.WithdrawalToolStripMenuItem1.Text = "Withdrawal"
        '
        'WithdrawalHoldOutToolStripMenuItem
        '
        Me.WithdrawalHoldOutToolStripMenuItem.Name = "WithdrawalHoldOutToolStripMenuItem"
        Me.WithdrawalHoldOutToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.WithdrawalHoldOutToolStripMenuItem.Text = "Withdrawal - Hold-Out"
        Me.WithdrawalHoldOutToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'WithdrawalToolStripMenuItem
        '
        Me.WithdrawalToolStripMenuItem.Name = "WithdrawalToolStripMenuItem"
        Me.WithdrawalToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.WithdrawalToolStripMenuItem.Text = "Withdrawal"
        Me.WithdrawalToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'ForwardBalanceLoanToolStripMenuItem
        '
        Me.ForwardBalanceLoanToolStripMenuItem.Name = "ForwardBalanceLoanToolStripMenuItem"
        Me.ForwardBalanceLoanToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ForwardBalanceLoanToolStripMenuItem.Text = "Forward Balance"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(161, 6)
        '
        'BankReconToolStripMenuItem
        '
        Me.BankReconToolStripMenuItem.Name = "BankReconToolStripMenuItem"
        Me.BankReconToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.BankReconToolStripMenuItem.Text = "Bank Recon"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(161, 6)
        '
        'VerificationToolStripMenuItem
        '
        Me.VerificationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountVerificationToolStripMenuItem, Me.AccountVerificationDesign2ToolStripMenuItem, Me.AccountVerification3ToolStripMenuItem, Me.AccountVerification4ToolStripMenuItem, Me.AccountVerification5ToolStripMenuItem, Me.AccountVerification7ToolStripMenuItem, Me.AccountVerification8ToolStripMenuItem})
        Me.VerificationToolStripMenuItem.Name = "VerificationToolStripMenuItem"
        Me.VerificationToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.VerificationToolStripMenuItem.Text = "&Verification"
        '
        'AccountVerificationToolStripMenuItem
        '
        Me.AccountVerificationToolStripMenuItem.Name = "AccountVerificationToolStripMenuItem"
        Me.AccountVerificationToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerificationToolStripMenuItem.Text = "Account Verification"
        '
        'AccountVerificationDesign2ToolStripMenuItem
        '
        Me.AccountVerificationDesign2ToolStripMenuItem.Name = "AccountVerificationDesign2ToolStripMenuItem"
        Me.AccountVerificationDesign2ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerificationDesign2ToolStripMenuItem.Text = "Account Verification - 2"
        '
        'AccountVerification3ToolStripMenuItem
        '
        Me.AccountVerification3ToolStripMenuItem.Name = "AccountVerification3ToolStripMenuItem"
        Me.AccountVerification3ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerification3ToolStripMenuItem.Text = "Account Verification - 3"
        '
        'AccountVerification4ToolStripMenuItem
        '
        Me.AccountVerification4ToolStripMenuItem.Name = "AccountVerification4ToolStripMenuItem"
        Me.AccountVerification4ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerification4ToolStripMenuItem.Text = "Account Verification - 4"
        '
        'AccountVerification5ToolStripMenuItem
        '
        Me.AccountVerification5ToolStripMenuItem.Name = "AccountVerification5ToolStripMenuItem"
        Me.AccountVerification5ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerification5ToolStripMenuItem.Text = "Account Verification - 5"
        Me.AccountVerification5ToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'AccountVerification7ToolStripMenuItem
        '
        Me.AccountVerification7ToolStripMenuItem.Name = "AccountVerification7ToolStripMenuItem"
        Me.AccountVerification7ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerification7ToolStripMenuItem.Text = "Account Verification - 7"
        '
        'AccountVerification8ToolStripMenuItem
        '
        Me.AccountVerification8ToolStripMenuItem.Name = "AccountVerification8ToolStripMenuItem"
        Me.AccountVerification8ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AccountVerification8ToolStripMenuItem.Text = "Account Verification - 8"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColumnInterfaceToolStripMenuItem, Me.ToolStripSeparator69, Me.DailyCashPositionToolStripMenuItem1, Me.DailySavingsDepositToolStripMenuItem, Me.DailyLoanReportToolStripMenuItem, Me.ToolStripSeparator74, Me.CashReceiptJournalToolStripMenuItem1, Me.CashDisbursementJournalToolStripMenuItem1, Me.ToolStripSeparator12, Me.PurchaseJournalToolStripMenuItem1, Me.SalesJournalBookToolStripMenuItem, Me.ToolStripSeparator24, Me.GeneralJournalToolStripMenuItem2, Me.GeneralLedgerToolStripMenuItem1, Me.ToolStripSeparator25, Me.FinancialStatementsToolStripMenuItem, Me.FinancialStatementToolStripMenuItem, Me.FinancialsToolStripMenuItem, Me.FinancialConditionFiscalYearToolStripMenuItem, Me.ToolStripSeparator21, Me.LoanMonitoringToolStripMenuItem, Me.LoansToolStripMenuItem, Me.CreditAccountsToolStripMenuItem, Me.MemberLedgerPrintingToolStripMenuItem, Me.ToolStripSeparator23, Me.MembersListToolStripMenuItem, Me.ToolStripSeparator61, Me.AuditTrailToolStripMenuItem, Me.ToolStripSeparator27, Me.BIRRequirementsToolStripMenuItem, Me.OthersToolStripMenuItem, Me.ColumnInterfaceSummarizedToolStripMenuItem})
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.ReportToolStripMenuItem.Text = "&Report"
        '
        'ColumnInterfaceToolStripMenuItem
        '
        Me.ColumnInterfaceToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.ColumnInterfaceToolStripMenuItem.Name = "ColumnInterfaceToolStripMenuItem"
        Me.ColumnInterfaceToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ColumnInterfaceToolStripMenuItem.Text = "Column Interface "
        '
        'ToolStripSeparator69
        '
        Me.ToolStripSeparator69.Name = "ToolStripSeparator69"
        Me.ToolStripSeparator69.Size = New System.Drawing.Size(239, 6)
        '
        'DailyCashPositionToolStripMenuItem1
        '
        Me.DailyCashPositionToolStripMenuItem1.Name = "DailyCashPositionToolStripMenuItem1"
        Me.DailyCashPositionToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.DailyCashPositionToolStripMenuItem1.Text = "Daily Cash Position"
        '
        'DailySavingsDepositToolStripMenuItem
        '
        Me.DailySavingsDepositToolStripMenuItem.Name = "DailySavingsDepositToolStripMenuItem"
        Me.DailySavingsDepositToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.DailySavingsDepositToolStripMenuItem.Text = "Daily Savings Deposit"
        '
        'DailyLoanReportToolStripMenuItem
        '
        Me.DailyLoanReportToolStripMenuItem.Name = "DailyLoanReportToolStripMenuItem"
        Me.DailyLoanReportToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.DailyLoanReportToolStripMenuItem.Text = "Daily Loan Report"
        Me.DailyLoanReportToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'ToolStripSeparator74
        '
        Me.ToolStripSeparator74.Name = "ToolStripSeparator74"
        Me.ToolStripSeparator74.Size = New System.Drawing.Size(239, 6)
        '
        'CashReceiptJournalToolStripMenuItem1
        '
        Me.CashReceiptJournalToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CRJPerCollectorToolStripMenuItem, Me.CRJDailyToolStripMenuItem, Me.CRJMonthlyToolStripMenuItem, Me.CRJMonthlyDetailedToolStripMenuItem, Me.CRJMonthlyDetailed2ToolStripMenuItem, Me.CRJPerDocumentToolStripMenuItem, Me.ToolStripSeparator33, Me.CRJDailyDesign2ToolStripMenuItem, Me.CRJCollectionSummaryToolStripMenuItem})
        Me.CashReceiptJournalToolStripMenuItem1.Name = "CashReceiptJournalToolStripMenuItem1"
        Me.CashReceiptJournalToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.CashReceiptJournalToolStripMenuItem1.Text = "Cash Receipt Journal"
        '
        'CRJPerCollectorToolStripMenuItem
        '
        Me.CRJPerCollectorToolStripMenuItem.Name = "CRJPerCollectorToolStripMenuItem"
        Me.CRJPerCollectorToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJPerCollectorToolStripMenuItem.Text = "CRJ - Per Collector"
        '
        'CRJDailyToolStripMenuItem
        '
        Me.CRJDailyToolStripMenuItem.Name = "CRJDailyToolStripMenuItem"
        Me.CRJDailyToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJDailyToolStripMenuItem.Text = "CRJ - Daily"
        '
        'CRJMonthlyToolStripMenuItem
        '
        Me.CRJMonthlyToolStripMenuItem.Name = "CRJMonthlyToolStripMenuItem"
        Me.CRJMonthlyToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJMonthlyToolStripMenuItem.Text = "CRJ - Monthly"
        '
        'CRJMonthlyDetailedToolStripMenuItem
        '
        Me.CRJMonthlyDetailedToolStripMenuItem.Name = "CRJMonthlyDetailedToolStripMenuItem"
        Me.CRJMonthlyDetailedToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJMonthlyDetailedToolStripMenuItem.Text = "CRJ - Monthly Detailed"
        '
        'CRJMonthlyDetailed2ToolStripMenuItem
        '
        Me.CRJMonthlyDetailed2ToolStripMenuItem.Name = "CRJMonthlyDetailed2ToolStripMenuItem"
        Me.CRJMonthlyDetailed2ToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJMonthlyDetailed2ToolStripMenuItem.Text = "CRJ - Monthly Detailed 2"
        '
        'CRJPerDocumentToolStripMenuItem
        '
        Me.CRJPerDocumentToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.CRJPerDocumentToolStripMenuItem.Name = "CRJPerDocumentToolStripMenuItem"
        Me.CRJPerDocumentToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJPerDocumentToolStripMenuItem.Text = "CRJ - Per Document"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(225, 6)
        '
        'CRJDailyDesign2ToolStripMenuItem
        '
        Me.CRJDailyDesign2ToolStripMenuItem.Name = "CRJDailyDesign2ToolStripMenuItem"
        Me.CRJDailyDesign2ToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJDailyDesign2ToolStripMenuItem.Text = "CRJ - Daily Summary"
        '
        'CRJCollectionSummaryToolStripMenuItem
        '
        Me.CRJCollectionSummaryToolStripMenuItem.Name = "CRJCollectionSummaryToolStripMenuItem"
        Me.CRJCollectionSummaryToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CRJCollectionSummaryToolStripMenuItem.Text = "CRJ - Summary All Collectors"
        '
        'CashDisbursementJournalToolStripMenuItem1
        '
        Me.CashDisbursementJournalToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CDJDailyToolStripMenuItem, Me.ToolStripSeparator35, Me.CDJMonthlyToolStripMenuItem, Me.CDJMonthly2PageToolStripMenuItem, Me.CDJMonthlyDetailedTwoPageToolStripMenuItem, Me.CDJMonthlyDetailedCheckSortToolStripMenuItem, Me.ToolStripSeparator43, Me.IssuedCheckNumberToolStripMenuItem, Me.ToolStripSeparator62, Me.PCFSummaryToolStripMenuItem})
        Me.CashDisbursementJournalToolStripMenuItem1.Name = "CashDisbursementJournalToolStripMenuItem1"
        Me.CashDisbursementJournalToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.CashDisbursementJournalToolStripMenuItem1.Text = "Cash Disbursement Journal"
        '
        'CDJDailyToolStripMenuItem
        '
        Me.CDJDailyToolStripMenuItem.Name = "CDJDailyToolStripMenuItem"
        Me.CDJDailyToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.CDJDailyToolStripMenuItem.Text = "CDJ - Daily"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(277, 6)
        '
        'CDJMonthlyToolStripMenuItem
        '
        Me.CDJMonthlyToolStripMenuItem.Name = "CDJMonthlyToolStripMenuItem"
        Me.CDJMonthlyToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.CDJMonthlyToolStripMenuItem.Text = "CDJ - Monthly Summarized"
        '
        'CDJMonthly2PageToolStripMenuItem
        '
        Me.CDJMonthly2PageToolStripMenuItem.Name = "CDJMonthly2PageToolStripMenuItem"
        Me.CDJMonthly2PageToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.CDJMonthly2PageToolStripMenuItem.Text = "CDJ - Monthly Detailed - One Page"
        '
        'CDJMonthlyDetailedTwoPageToolStripMenuItem
        '
        Me.CDJMonthlyDetailedTwoPageToolStripMenuItem.Name = "CDJMonthlyDetailedTwoPageToolStripMenuItem"
        Me.CDJMonthlyDetailedTwoPageToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.CDJMonthlyDetailedTwoPageToolStripMenuItem.Text = "CDJ - Monthly Detailed - Two Page"
        '
        'CDJMonthlyDetailedCheckSortToolStripMenuItem
        '
        Me.CDJMonthlyDetailedCheckSortToolStripMenuItem.Name = "CDJMonthlyDetailedCheckSortToolStripMenuItem"
        Me.CDJMonthlyDetailedCheckSortToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.CDJMonthlyDetailedCheckSortToolStripMenuItem.Text = "CDJ - Monthly Detailed - Sort by Check"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(277, 6)
        '
        'IssuedCheckNumberToolStripMenuItem
        '
        Me.IssuedCheckNumberToolStripMenuItem.Name = "IssuedCheckNumberToolStripMenuItem"
        Me.IssuedCheckNumberToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.IssuedCheckNumberToolStripMenuItem.Text = "Issued Check Number"
        '
        'ToolStripSeparator62
        '
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(277, 6)
        '
        'PCFSummaryToolStripMenuItem
        '
        Me.PCFSummaryToolStripMenuItem.Name = "PCFSummaryToolStripMenuItem"
        Me.PCFSummaryToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.PCFSummaryToolStripMenuItem.Text = "PCF Summary"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(239, 6)
        '
        'PurchaseJournalToolStripMenuItem1
        '
        Me.PurchaseJournalToolStripMenuItem1.Name = "PurchaseJournalToolStripMenuItem1"
        Me.PurchaseJournalToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.PurchaseJournalToolStripMenuItem1.Text = "Purchase Journal Book"
        '
        'SalesJournalBookToolStripMenuItem
        '
        Me.SalesJournalBookToolStripMenuItem.Name = "SalesJournalBookToolStripMenuItem"
        Me.SalesJournalBookToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.SalesJournalBookToolStripMenuItem.Text = "Sales Journal Book"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(239, 6)
        '
        'GeneralJournalToolStripMenuItem2
        '
        Me.GeneralJournalToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GJDailyToolStripMenuItem, Me.GeneralJournalMonthlyToolStripMenuItem, Me.GeneralJournalPerDocumentToolStripMenuItem, Me.ToolStripSeparator22, Me.WithdrawalsPerTellerToolStripMenuItem, Me.ToolStripSeparator63, Me.ZALVATIADailyReportToolStripMenuItem})
        Me.GeneralJournalToolStripMenuItem2.Name = "GeneralJournalToolStripMenuItem2"
        Me.GeneralJournalToolStripMenuItem2.Size = New System.Drawing.Size(242, 22)
        Me.GeneralJournalToolStripMenuItem2.Text = "General Journal"
        '
        'GJDailyToolStripMenuItem
        '
        Me.GJDailyToolStripMenuItem.Name = "GJDailyToolStripMenuItem"
        Me.GJDailyToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.GJDailyToolStripMenuItem.Text = "General Journal - Daily"
        '
        'GeneralJournalMonthlyToolStripMenuItem
        '
        Me.GeneralJournalMonthlyToolStripMenuItem.Name = "GeneralJournalMonthlyToolStripMenuItem"
        Me.GeneralJournalMonthlyToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.GeneralJournalMonthlyToolStripMenuItem.Text = "General Journal - Monthly"
        '
        'GeneralJournalPerDocumentToolStripMenuItem
        '
        Me.GeneralJournalPerDocumentToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.GeneralJournalPerDocumentToolStripMenuItem.Name = "GeneralJournalPerDocumentToolStripMenuItem"
        Me.GeneralJournalPerDocumentToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.GeneralJournalPerDocumentToolStripMenuItem.Text = "General Journal - Per Document"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(239, 6)
        '
        'WithdrawalsPerTellerToolStripMenuItem
        '
        Me.WithdrawalsPerTellerToolStripMenuItem.Name = "WithdrawalsPerTellerToolStripMenuItem"
        Me.WithdrawalsPerTellerToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.WithdrawalsPerTellerToolStripMenuItem.Text = "Withdrawals - Per Teller"
        '
        'ToolStripSeparator63
        '
        Me.ToolStripSeparator63.Name = "ToolStripSeparator63"
        Me.ToolStripSeparator63.Size = New System.Drawing.Size(239, 6)
        '
        'ZALVATIADailyReportToolStripMenuItem
        '
        Me.ZALVATIADailyReportToolStripMenuItem.Name = "ZALVATIADailyReportToolStripMenuItem"
        Me.ZALVATIADailyReportToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ZALVATIADailyReportToolStripMenuItem.Text = "DM/CM Daily Report"
        '
        'GeneralLedgerToolStripMenuItem1
        '
        Me.GeneralLedgerToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralLedgerDetailedAllAccountToolStripMenuItem, Me.GeneralLedgerMonthlyToolStripMenuItem, Me.GeneralLedgerPerTransactionToolStripMenuItem, Me.GeneralLedgerMonthlySummarizedDailyToolStripMenuItem})
        Me.GeneralLedgerToolStripMenuItem1.Name = "GeneralLedgerToolStripMenuItem1"
        Me.GeneralLedgerToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.GeneralLedgerToolStripMenuItem1.Text = "General Ledger"
        '
        'GeneralLedgerDetailedAllAccountToolStripMenuItem
        '
        Me.GeneralLedgerDetailedAllAccountToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.GeneralLedgerDetailedAllAccountToolStripMenuItem.Name = "GeneralLedgerDetailedAllAccountToolStripMenuItem"
        Me.GeneralLedgerDetailedAllAccountToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.GeneralLedgerDetailedAllAccountToolStripMenuItem.Text = "General Ledger-Detailed"
        '
        'GeneralLedgerMonthlyToolStripMenuItem
        '
        Me.GeneralLedgerMonthlyToolStripMenuItem.Name = "GeneralLedgerMonthlyToolStripMenuItem"
        Me.GeneralLedgerMonthlyToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.GeneralLedgerMonthlyToolStripMenuItem.Text = "General Ledger-Monthly"
        '
        'GeneralLedgerPerTransactionToolStripMenuItem
        '
        Me.GeneralLedgerPerTransactionToolStripMenuItem.Name = "GeneralLedgerPerTransactionToolStripMenuItem"
        Me.GeneralLedgerPerTransactionToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.GeneralLedgerPerTransactionToolStripMenuItem.Text = "General Ledger-Per Transaction"
        '
        'GeneralLedgerMonthlySummarizedDailyToolStripMenuItem
        '
        Me.GeneralLedgerMonthlySummarizedDailyToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.GeneralLedgerMonthlySummarizedDailyToolStripMenuItem.Name = "GeneralLedgerMonthlySummarizedDailyToolStripMenuItem"
        Me.GeneralLedgerMonthlySummarizedDailyToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.GeneralLedgerMonthlySummarizedDailyToolStripMenuItem.Text = "General Ledger-Monthly Summarized Daily"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(239, 6)
        '
        'FinancialStatementsToolStripMenuItem
        '
        Me.FinancialStatementsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sheet1ToolStripMenuItem, Me.Sheet2ToolStripMenuItem, Me.Sheet3ToolStripMenuItem, Me.InterfaceToolStripMenuItem})
        Me.FinancialStatementsToolStripMenuItem.Name = "FinancialStatementsToolStripMenuItem"
        Me.FinancialStatementsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FinancialStatementsToolStripMenuItem.Text = "Financial Statements"
        '
        'Sheet1ToolStripMenuItem
        '
        Me.Sheet1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinancialConditionYearlyComparativeToolStripMenuItem, Me.IncomeAndExpenseYearlyComparativeToolStripMenuItem, Me.IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem})
        Me.Sheet1ToolStripMenuItem.Name = "Sheet1ToolStripMenuItem"
        Me.Sheet1ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Sheet1ToolStripMenuItem.Text = "Sheet 1"
        '
        'FinancialConditionYearlyComparativeToolStripMenuItem
        '
        Me.FinancialConditionYearlyComparativeToolStripMenuItem.Name = "FinancialConditionYearlyComparativeToolStripMenuItem"
        Me.FinancialConditionYearlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.FinancialConditionYearlyComparativeToolStripMenuItem.Text = "Financial Condition - Yearly Comparative"
        '
        'IncomeAndExpenseYearlyComparativeToolStripMenuItem
        '
        Me.IncomeAndExpenseYearlyComparativeToolStripMenuItem.Name = "IncomeAndExpenseYearlyComparativeToolStripMenuItem"
        Me.IncomeAndExpenseYearlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.IncomeAndExpenseYearlyComparativeToolStripMenuItem.Text = "Income and Expenses - Yearly Comparative"
        '
        'IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem
        '
        Me.IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem.Name = "IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem"
        Me.IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem.Size = New System.Drawing.Size(352, 22)
        Me.IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem.Text = "Income and Expenses - Yearly Comparative (No GRF)"
        '
        'Sheet2ToolStripMenuItem
        '
        Me.Sheet2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinancialConditionConsolidatedToolStripMenuItem, Me.IncomeAndExpensesConsolidatedToolStripMenuItem, Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1})
        Me.Sheet2ToolStripMenuItem.Name = "Sheet2ToolStripMenuItem"
        Me.Sheet2ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Sheet2ToolStripMenuItem.Text = "Sheet 2"
        '
        'FinancialConditionConsolidatedToolStripMenuItem
        '
        Me.FinancialConditionConsolidatedToolStripMenuItem.Name = "FinancialConditionConsolidatedToolStripMenuItem"
        Me.FinancialConditionConsolidatedToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.FinancialConditionConsolidatedToolStripMenuItem.Text = "Financial Condition - Consolidated"
        '
        'IncomeAndExpensesConsolidatedToolStripMenuItem
        '
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem.Name = "IncomeAndExpensesConsolidatedToolStripMenuItem"
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem.Text = "Income and Expenses - Consolidated"
        '
        'ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1
        '
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1.Name = "ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1"
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1.Size = New System.Drawing.Size(307, 22)
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1.Text = "Itemized Schedule of Other Assets/Liabilities"
        '
        'Sheet3ToolStripMenuItem
        '
        Me.Sheet3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinancialConditionConsolidatedToolStripMenuItem1, Me.IncomeAndExpensesConsolidatedToolStripMenuItem1, Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2})
        Me.Sheet3ToolStripMenuItem.Name = "Sheet3ToolStripMenuItem"
        Me.Sheet3ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Sheet3ToolStripMenuItem.Text = "Sheet 3"
        '
        'FinancialConditionConsolidatedToolStripMenuItem1
        '
        Me.FinancialConditionConsolidatedToolStripMenuItem1.Name = "FinancialConditionConsolidatedToolStripMenuItem1"
        Me.FinancialConditionConsolidatedToolStripMenuItem1.Size = New System.Drawing.Size(307, 22)
        Me.FinancialConditionConsolidatedToolStripMenuItem1.Text = "Financial Condition - Consolidated"
        '
        'IncomeAndExpensesConsolidatedToolStripMenuItem1
        '
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem1.Name = "IncomeAndExpensesConsolidatedToolStripMenuItem1"
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem1.Size = New System.Drawing.Size(307, 22)
        Me.IncomeAndExpensesConsolidatedToolStripMenuItem1.Text = "Income and Expenses - Consolidated"
        '
        'ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2
        '
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2.Name = "ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2"
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2.Size = New System.Drawing.Size(307, 22)
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2.Text = "Itemized Schedule of Other Assets/Liabilities"
        '
        'InterfaceToolStripMenuItem
        '
        Me.InterfaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GRFUnrealizedGainSetupToolStripMenuItem1, Me.UndividedProfitsSetupToolStripMenuItem1, Me.OtherAssetsSetupToolStripMenuItem1, Me.OtherLiabilitiesSetupToolStripMenuItem1, Me.ConsolidatedSetupToolStripMenuItem, Me.DueFromToToolStripMenuItem})
        Me.InterfaceToolStripMenuItem.Name = "InterfaceToolStripMenuItem"
        Me.InterfaceToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.InterfaceToolStripMenuItem.Text = "Interface"
        '
        'GRFUnrealizedGainSetupToolStripMenuItem1
        '
        Me.GRFUnrealizedGainSetupToolStripMenuItem1.Name = "GRFUnrealizedGainSetupToolStripMenuItem1"
        Me.GRFUnrealizedGainSetupToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.GRFUnrealizedGainSetupToolStripMenuItem1.Text = "GRF/Unrealized Gain Setup"
        '
        'UndividedProfitsSetupToolStripMenuItem1
        '
        Me.UndividedProfitsSetupToolStripMenuItem1.Name = "UndividedProfitsSetupToolStripMenuItem1"
        Me.UndividedProfitsSetupToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.UndividedProfitsSetupToolStripMenuItem1.Text = "Undivided Profits Setup"
        '
        'OtherAssetsSetupToolStripMenuItem1
        '
        Me.OtherAssetsSetupToolStripMenuItem1.Name = "OtherAssetsSetupToolStripMenuItem1"
        Me.OtherAssetsSetupToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.OtherAssetsSetupToolStripMenuItem1.Text = "Other Assets Setup"
        '
        'OtherLiabilitiesSetupToolStripMenuItem1
        '
        Me.OtherLiabilitiesSetupToolStripMenuItem1.Name = "OtherLiabilitiesSetupToolStripMenuItem1"
        Me.OtherLiabilitiesSetupToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.OtherLiabilitiesSetupToolStripMenuItem1.Text = "Other Liabilities Setup"
        '
        'ConsolidatedSetupToolStripMenuItem
        '
        Me.ConsolidatedSetupToolStripMenuItem.Name = "ConsolidatedSetupToolStripMenuItem"
        Me.ConsolidatedSetupToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ConsolidatedSetupToolStripMenuItem.Text = "Consolidated Setup"
        '
        'DueFromToToolStripMenuItem
        '
        Me.DueFromToToolStripMenuItem.Name = "DueFromToToolStripMenuItem"
        Me.DueFromToToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.DueFromToToolStripMenuItem.Text = "Due From/To"
        '
        'FinancialStatementToolStripMenuItem
        '
        Me.FinancialStatementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatementOfFinancialConditionToolStripMenuItem, Me.StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem, Me.StatementOfFinancialConditionYearlyComparativeToolStripMenuItem, Me.StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem, Me.StatementOfFinancialConditionConsolidatedToolStripMenuItem, Me.ToolStripSeparator15, Me.StatementOfIncomeAndExpensesToolStripMenuItem, Me.StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem, Me.StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem, Me.StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem, Me.StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem, Me.StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem, Me.ToolStripSeparator42, Me.ScheduleOfLoansReceivableToolStripMenuItem, Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem, Me.ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem})
        Me.FinancialStatementToolStripMenuItem.Name = "FinancialStatementToolStripMenuItem"
        Me.FinancialStatementToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FinancialStatementToolStripMenuItem.Text = "Financial Statements/Reports"
        Me.FinancialStatementToolStripMenuItem.Visible = False
        '
        'StatementOfFinancialConditionToolStripMenuItem
        '
        Me.StatementOfFinancialConditionToolStripMenuItem.Name = "StatementOfFinancialConditionToolStripMenuItem"
        Me.StatementOfFinancialConditionToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfFinancialConditionToolStripMenuItem.Text = "Statement of Financial Condition"
        Me.StatementOfFinancialConditionToolStripMenuItem.Visible = False
        '
        'StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem
        '
        Me.StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem.Name = "StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem"
        Me.StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem.Text = "Statement of Financial Condition - Monthly Comparative"
        Me.StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem.Visible = False
        '
        'StatementOfFinancialConditionYearlyComparativeToolStripMenuItem
        '
        Me.StatementOfFinancialConditionYearlyComparativeToolStripMenuItem.Name = "StatementOfFinancialConditionYearlyComparativeToolStripMenuItem"
        Me.StatementOfFinancialConditionYearlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfFinancialConditionYearlyComparativeToolStripMenuItem.Text = "Statement of Financial Condition - Yearly Comparative"
        '
        'StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem
        '
        Me.StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem.Name = "StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem"
        Me.StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem.Text = "Statement of Financial Condition - Yearly Comparative Summarized"
        Me.StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem.Visible = False
        '
        'StatementOfFinancialConditionConsolidatedToolStripMenuItem
        '
        Me.StatementOfFinancialConditionConsolidatedToolStripMenuItem.Name = "StatementOfFinancialConditionConsolidatedToolStripMenuItem"
        Me.StatementOfFinancialConditionConsolidatedToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfFinancialConditionConsolidatedToolStripMenuItem.Text = "Statement of Financial Condition - Consolidated"
        Me.StatementOfFinancialConditionConsolidatedToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(438, 6)
        '
        'StatementOfIncomeAndExpensesToolStripMenuItem
        '
        Me.StatementOfIncomeAndExpensesToolStripMenuItem.Name = "StatementOfIncomeAndExpensesToolStripMenuItem"
        Me.StatementOfIncomeAndExpensesToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfIncomeAndExpensesToolStripMenuItem.Text = "Statement of Income and Expenses"
        Me.StatementOfIncomeAndExpensesToolStripMenuItem.Visible = False
        '
        'StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem
        '
        Me.StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem.Name = "StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem"
        Me.StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem.Text = "Statement of Income and Expenses - Monthly Comparative"
        Me.StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem.Visible = False
        '
        'StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem
        '
        Me.StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem.Name = "StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem"
        Me.StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem.Text = "Statement of Income and Expenses - Yearly Comparative"
        '
        'StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem
        '
        Me.StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem.Name = "StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem"
        Me.StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem.Text = "Statement of Income and Expenses - Yearly Comparative (No GRF)"
        '
        'StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem
        '
        Me.StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem.Name = "StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem"
        Me.StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem.Text = "Statement of Income and Expenses - Yearly Comparative Summarized"
        Me.StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem.Visible = False
        '
        'StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem
        '
        Me.StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem.Name = "StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem"
        Me.StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem.Text = "Statement of Income and Expenses - Consolidated"
        Me.StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(438, 6)
        '
        'ScheduleOfLoansReceivableToolStripMenuItem
        '
        Me.ScheduleOfLoansReceivableToolStripMenuItem.Name = "ScheduleOfLoansReceivableToolStripMenuItem"
        Me.ScheduleOfLoansReceivableToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.ScheduleOfLoansReceivableToolStripMenuItem.Text = "Schedule of Loans Receivable"
        Me.ScheduleOfLoansReceivableToolStripMenuItem.Visible = False
        '
        'ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem
        '
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem.Name = "ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem"
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem.Text = "Itemized Schedule of Other Assets/Liabilities"
        '
        'ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem
        '
        Me.ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem.Name = "ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem"
        Me.ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem.Size = New System.Drawing.Size(441, 22)
        Me.ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem.Text = "Itemized Schedule of Other Assets/Liabilities 2"
        '
        'FinancialsToolStripMenuItem
        '
        Me.FinancialsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinancialConditionToolStripMenuItem, Me.ComparativeBalanceSheetToolStripMenuItem, Me.BalSheetYearlyCompToolStripMenuItem, Me.BalSheetYearlyCompSumToolStripMenuItem, Me.BalanceSheetConsolidatedToolStripMenuItem, Me.BalanceSheetConsolidated2ToolStripMenuItem, Me.ToolStripSeparator60, Me.StatementOfOperationToolStripMenuItem1, Me.StatementMonthlyComparativeToolStripMenuItem, Me.StatementOfOperationYearlyComparativeToolStripMenuItem, Me.StatementYearlyCompSumToolStripMenuItem, Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem, Me.StatementOfOperationWithRangeToolStripMenuItem, Me.ToolStripSeparator14, Me.TrialBalanceDailyToolStripMenuItem, Me.TrialBalanceDetailedToolStripMenuItem, Me.ToolStripSeparator17})
        Me.FinancialsToolStripMenuItem.Name = "FinancialsToolStripMenuItem"
        Me.FinancialsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FinancialsToolStripMenuItem.Text = "Financial Condition"
        '
        'FinancialConditionToolStripMenuItem
        '
        Me.FinancialConditionToolStripMenuItem.Name = "FinancialConditionToolStripMenuItem"
        Me.FinancialConditionToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.FinancialConditionToolStripMenuItem.Text = "Balance Sheet"
        '
        'ComparativeBalanceSheetToolStripMenuItem
        '
        Me.ComparativeBalanceSheetToolStripMenuItem.Name = "ComparativeBalanceSheetToolStripMenuItem"
        Me.ComparativeBalanceSheetToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.ComparativeBalanceSheetToolStripMenuItem.Text = "Balance Sheet - Monthly Comparative"
        '
        'BalSheetYearlyCompToolStripMenuItem
        '
        Me.BalSheetYearlyCompToolStripMenuItem.Name = "BalSheetYearlyCompToolStripMenuItem"
        Me.BalSheetYearlyCompToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.BalSheetYearlyCompToolStripMenuItem.Text = "Balance Sheet - Yearly Comparative"
        '
        'BalSheetYearlyCompSumToolStripMenuItem
        '
        Me.BalSheetYearlyCompSumToolStripMenuItem.Name = "BalSheetYearlyCompSumToolStripMenuItem"
        Me.BalSheetYearlyCompSumToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.BalSheetYearlyCompSumToolStripMenuItem.Text = "Balance Sheet - Yearly Comparative Summarized"
        '
        'BalanceSheetConsolidatedToolStripMenuItem
        '
        Me.BalanceSheetConsolidatedToolStripMenuItem.Name = "BalanceSheetConsolidatedToolStripMenuItem"
        Me.BalanceSheetConsolidatedToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.BalanceSheetConsolidatedToolStripMenuItem.Text = "Balance Sheet - Consolidated"
        Me.BalanceSheetConsolidatedToolStripMenuItem.Visible = False
        '
        'BalanceSheetConsolidated2ToolStripMenuItem
        '
        Me.BalanceSheetConsolidated2ToolStripMenuItem.Name = "BalanceSheetConsolidated2ToolStripMenuItem"
        Me.BalanceSheetConsolidated2ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.BalanceSheetConsolidated2ToolStripMenuItem.Text = "Balance Sheet - Consolidated 2"
        Me.BalanceSheetConsolidated2ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator60
        '
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(377, 6)
        '
        'StatementOfOperationToolStripMenuItem1
        '
        Me.StatementOfOperationToolStripMenuItem1.Name = "StatementOfOperationToolStripMenuItem1"
        Me.StatementOfOperationToolStripMenuItem1.Size = New System.Drawing.Size(380, 22)
        Me.StatementOfOperationToolStripMenuItem1.Text = "Statement of Operation"
        '
        'StatementMonthlyComparativeToolStripMenuItem
        '
        Me.StatementMonthlyComparativeToolStripMenuItem.Name = "StatementMonthlyComparativeToolStripMenuItem"
        Me.StatementMonthlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.StatementMonthlyComparativeToolStripMenuItem.Text = "Statement of Operation - Monthly Comparative"
        '
        'StatementOfOperationYearlyComparativeToolStripMenuItem
        '
        Me.StatementOfOperationYearlyComparativeToolStripMenuItem.Name = "StatementOfOperationYearlyComparativeToolStripMenuItem"
        Me.StatementOfOperationYearlyComparativeToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.StatementOfOperationYearlyComparativeToolStripMenuItem.Text = "Statement of Operation - Yearly Comparative"
        '
        'StatementYearlyCompSumToolStripMenuItem
        '
        Me.StatementYearlyCompSumToolStripMenuItem.Name = "StatementYearlyCompSumToolStripMenuItem"
        Me.StatementYearlyCompSumToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.StatementYearlyCompSumToolStripMenuItem.Text = "Statement of Operation - Yearly Comparative Summarized"
        '
        'StatementOfOperationMonthlyComparative2ToolStripMenuItem
        '
        Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem.Name = "StatementOfOperationMonthlyComparative2ToolStripMenuItem"
        Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem.Text = "Statement of Operation - Monthly Comparative 2"
        Me.StatementOfOperationMonthlyComparative2ToolStripMenuItem.Visible = False
        '
        'StatementOfOperationWithRangeToolStripMenuItem
        '
        Me.StatementOfOperationWithRangeToolStripMenuItem.Name = "StatementOfOperationWithRangeToolStripMenuItem"
        Me.StatementOfOperationWithRangeToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.StatementOfOperationWithRangeToolStripMenuItem.Text = "Statement of Operation - With Range"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(377, 6)
        '
        'TrialBalanceDailyToolStripMenuItem
        '
        Me.TrialBalanceDailyToolStripMenuItem.Name = "TrialBalanceDailyToolStripMenuItem"
        Me.TrialBalanceDailyToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.TrialBalanceDailyToolStripMenuItem.Text = "Trial Balance - Daily Detailed"
        '
        'TrialBalanceDetailedToolStripMenuItem
        '
        Me.TrialBalanceDetailedToolStripMenuItem.Name = "TrialBalanceDetailedToolStripMenuItem"
        Me.TrialBalanceDetailedToolStripMenuItem.Size = New System.Drawing.Size(380, 22)
        Me.TrialBalanceDetailedToolStripMenuItem.Text = "Trial Balance - Monthly Detailed"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(377, 6)
        '
        'FinancialConditionFiscalYearToolStripMenuItem
        '
        Me.FinancialConditionFiscalYearToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatementOfOperationFiscalYearToolStripMenuItem, Me.StatementOfOperationWithRangeFiscalYearToolStripMenuItem, Me.StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem})
        Me.FinancialConditionFiscalYearToolStripMenuItem.Name = "FinancialConditionFiscalYearToolStripMenuItem"
        Me.FinancialConditionFiscalYearToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FinancialConditionFiscalYearToolStripMenuItem.Text = "Financial Condition - Fiscal Year"
        '
        'StatementOfOperationFiscalYearToolStripMenuItem
        '
        Me.StatementOfOperationFiscalYearToolStripMenuItem.Name = "StatementOfOperationFiscalYearToolStripMenuItem"
        Me.StatementOfOperationFiscalYearToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.StatementOfOperationFiscalYearToolStripMenuItem.Text = "Statement of Operation - Fiscal Year"
        '
        'StatementOfOperationWithRangeFiscalYearToolStripMenuItem
        '
        Me.StatementOfOperationWithRangeFiscalYearToolStripMenuItem.Name = "StatementOfOperationWithRangeFiscalYearToolStripMenuItem"
        Me.StatementOfOperationWithRangeFiscalYearToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.StatementOfOperationWithRangeFiscalYearToolStripMenuItem.Text = "Statement of Operation - With Range Fiscal Year"
        '
        'StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem
        '
        Me.StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem.Name = "StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem"
        Me.StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem.Text = "Statement of Operation - Yearly Comparative Fiscal Year"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(239, 6)
        '
        'LoanMonitoringToolStripMenuItem
        '
        Me.LoanMonitoringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllMatureLoansToolStripMenuItem, Me.MaturedLoansToolStripMenuItem, Me.NoMovementToolStripMenuItem, Me.NoDeductionToolStripMenuItem, Me.UnderDeductionsToolStripMenuItem, Me.OverDeductionToolStripMenuItem})
        Me.LoanMonitoringToolStripMenuItem.Name = "LoanMonitoringToolStripMenuItem"
        Me.LoanMonitoringToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.LoanMonitoringToolStripMenuItem.Text = "Loan Monitoring"
        '
        'AllMatureLoansToolStripMenuItem
        '
        Me.AllMatureLoansToolStripMenuItem.Name = "AllMatureLoansToolStripMenuItem"
        Me.AllMatureLoansToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AllMatureLoansToolStripMenuItem.Text = "All Matured Loans"
        '
        'MaturedLoansToolStripMenuItem
        '
        Me.MaturedLoansToolStripMenuItem.Name = "MaturedLoansToolStripMenuItem"
        Me.MaturedLoansToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.MaturedLoansToolStripMenuItem.Text = "Monthly Matured Loans"
        '
        'NoMovementToolStripMenuItem
        '
        Me.NoMovementToolStripMenuItem.Name = "NoMovementToolStripMenuItem"
        Me.NoMovementToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.NoMovementToolStripMenuItem.Text = "No Movement"
        '
        'NoDeductionToolStripMenuItem
        '
        Me.NoDeductionToolStripMenuItem.Name = "NoDeductionToolStripMenuItem"
        Me.NoDeductionToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.NoDeductionToolStripMenuItem.Text = "No Deductions"
        '
        'UnderDeductionsToolStripMenuItem
        '
        Me.UnderDeductionsToolStripMenuItem.Name = "UnderDeductionsToolStripMenuItem"
        Me.UnderDeductionsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.UnderDeductionsToolStripMenuItem.Text = "Under Deductions"
        '
        'OverDeductionToolStripMenuItem
        '
        Me.OverDeductionToolStripMenuItem.Name = "OverDeductionToolStripMenuItem"
        Me.OverDeductionToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OverDeductionToolStripMenuItem.Text = "Over Deductions"
        '
        'LoansToolStripMenuItem
        '
        Me.LoansToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemMonthlyMaturingLoans, Me.MonthlyLoanReleaseToolStripMenuItem, Me.ToolStripSeparator40, Me.LoanPToolStripMenuItem, Me.LoanBalanceSummaryToolStripMenuItem, Me.LoanBalanceOverPaymentToolStripMenuItem, Me.LoanBalanceMultiColumnsToolStripMenuItem, Me.ScheduleOfLoansReceivableToolStripMenuItem1, Me.ToolStripSeparator39, Me.AgingOfReceivablesToolStripMenuItem, Me.AgingOfReceivables2ToolStripMenuItem, Me.AgingOfReceivables3ToolStripMenuItem, Me.AccountsRecOneDayToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.AccountReceivableAnalysisToolStripMenuItem, Me.ARAWithAddressToolStripMenuItem, Me.ToolStripSeparator53, Me.StatisticsToolStripMenuItem, Me.LoanBalancesToolStripMenuItem, Me.ForwardBalanceToolStripMenuItem1})
        Me.LoansToolStripMenuItem.Name = "LoansToolStripMenuItem"
        Me.LoansToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.LoansToolStripMenuItem.Text = "Loans"
        '
        'ToolStripMenuItemMonthlyMaturingLoans
        '
        Me.ToolStripMenuItemMonthlyMaturingLoans.Name = "ToolStripMenuItemMonthlyMaturingLoans"
        Me.ToolStripMenuItemMonthlyMaturingLoans.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripMenuItemMonthlyMaturingLoans.Text = "Monthly Matured Loans"
        '
        'MonthlyLoanReleaseToolStripMenuItem
        '
        Me.MonthlyLoanReleaseToolStripMenuItem.Name = "MonthlyLoanReleaseToolStripMenuItem"
        Me.MonthlyLoanReleaseToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.MonthlyLoanReleaseToolStripMenuItem.Text = "Monthly Loan Released"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(297, 6)
        '
        'LoanPToolStripMenuItem
        '
        Me.LoanPToolStripMenuItem.Name = "LoanPToolStripMenuItem"
        Me.LoanPToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.LoanPToolStripMenuItem.Text = "Loan Balance - Per Type"
        '
        'LoanBalanceSummaryToolStripMenuItem
        '
        Me.LoanBalanceSummaryToolStripMenuItem.Name = "LoanBalanceSummaryToolStripMenuItem"
        Me.LoanBalanceSummaryToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.LoanBalanceSummaryToolStripMenuItem.Text = "Loan Balance - Summary"
        Me.LoanBalanceSummaryToolStripMenuItem.Visible = False
        '
        'LoanBalanceOverPaymentToolStripMenuItem
        '
        Me.LoanBalanceOverPaymentToolStripMenuItem.Name = "LoanBalanceOverPaymentToolStripMenuItem"
        Me.LoanBalanceOverPaymentToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.LoanBalanceOverPaymentToolStripMenuItem.Text = "Loan Balance - Over Payment"
        '
        'LoanBalanceMultiColumnsToolStripMenuItem
        '
        Me.LoanBalanceMultiColumnsToolStripMenuItem.Name = "LoanBalanceMultiColumnsToolStripMenuItem"
        Me.LoanBalanceMultiColumnsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.LoanBalanceMultiColumnsToolStripMenuItem.Text = "Loan Balance - Multi-Columns"
        '
        'ScheduleOfLoansReceivableToolStripMenuItem1
        '
        Me.ScheduleOfLoansReceivableToolStripMenuItem1.Name = "ScheduleOfLoansReceivableToolStripMenuItem1"
    End Sub

End Class
