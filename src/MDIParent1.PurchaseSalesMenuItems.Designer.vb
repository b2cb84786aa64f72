Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents OtherPayablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralLedgerPerTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4319AuditTrailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuditTrailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PCFSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountsRecOneDayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4319BankReconToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankReconToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJMonthlyDetailed2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4320TranSummaryFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4320VariableValueAdjustedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavingsInterestTransToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountVerification3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4327SavingsInterestDocAddedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator76 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator77 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4328PettyCashFundTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4329AddedAccountVerificatio3MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4340AddedPasswordFieldToClientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoanClosingStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BirthdayListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4344PurchaseJournalTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PurchaseJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanReleasedStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseJournalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalesJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4347SalesJournalTransactionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectionListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusInitial As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuAdjustmentGenerator As System.Windows.Forms.ToolStripMenuItem
End Class
