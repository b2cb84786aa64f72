Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents AccountSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4153WithdrawalShareOnGLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShareCapitalSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4153TermsTypeLoanChargesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4155SavingsTimeTagOnGLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SavingsDepositSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeDepositSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AccountVerificationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountVerificationDesign2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4156PrintingSetupMarginDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CRJDailyDesign2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4159AdjustedAmortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4160LoanChargesDaysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4160ClientMigrationNameAdjustToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DividendComputationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4168DividendExtraFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4169DividendStoredToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatronageRefundComputationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDJMonthlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDJMonthly2PageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4176DamayanMemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DamayanDistributionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AgingOfReceivablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CDJMonthlyDetailedTwoPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralJournalMonthlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavingsInterest2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator

End Class
