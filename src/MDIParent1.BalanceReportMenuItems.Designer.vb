Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoanPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanBalanceSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4234PDCAddServiceFeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4239InitialSetupModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4241MenuOptionCollection3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4243SubscribedCapitalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4244InterestDiminishingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavingsInterest3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4246SavingsInterest3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4248ImportForBillingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4254MenuOptionBatchPDCPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComparativeBalanceSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator60 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatementMonthlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator61 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IssuedCheckNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator62 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator63 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZALVATIADailyReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator64 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DebitAccountBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitAccountBalancePerTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitAccountSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4291ProjectDescriptionExpandedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4291ShortNameUniqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJMonthlyDetailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgingOfReceivables2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgingOfReceivables3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4294TransCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator66 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OthersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotalPremiumReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
