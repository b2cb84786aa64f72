Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Version4291GL3rdLevelIndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate43ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator67 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4300LoanApplicationHousingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4301LoanApplicationCarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotalPremiumReportWithLoanTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4302ItemExplanationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJPerDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4304AddLastNameInNotFoundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotalMonthlyPremiumReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotalMonthlyPremiumForReloanReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatementOfOperationWithRangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator69 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SavingsInterestTransferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator70 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoanBalanceOverPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoansToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationCMDMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationRestructureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationHousingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationCarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplication2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationModifiedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashCollectionToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BatchPaymentPDCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashDisbursementmenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashDisbursementCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashDisbursementCashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalVoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALVATIAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanApplicationWithBenefitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4316LoanWithBenefitsDeductionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
