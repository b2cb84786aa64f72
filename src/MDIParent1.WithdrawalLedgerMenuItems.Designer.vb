Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents AccountReceivableAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4374AddedCollectorToClientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientList2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountVerification4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MemberLedgerPrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4375LedgerPrintingTagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MemberLedgerPrinting2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdjustmentGeneratorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailySavingsDepositToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RetrieveDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4380ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateDecliningLoanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ARAWithAddressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusPlan As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DailyLoanReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4390ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelledCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoanAccountsBalanceMultiColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralLedgerDetailedAllAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HealthCareFieldOnClientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountVerification5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForLatestUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadLatestVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HoldOutAmountWithdrawalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithdrawalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithdrawalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithdrawalHoldOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ORPrintingReprintStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashCollectionWithReprintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewUserAccessLoanBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDJMonthlyDetailedCheckSortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4391ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Add2DigitsToDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortNumber As System.Windows.Forms.ToolStripStatusLabel
End Class
