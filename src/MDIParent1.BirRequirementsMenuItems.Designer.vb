Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJCollectionSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4350CollectionListParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4360AddDecimalToInterestRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountBalanceMultiColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToTransaction2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesJournalBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4361HeadAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4361PrivacyAccountAccesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4361ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4362DateClosedAddedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BIRRequirementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJMonthlyDetailedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDJMonthlyDetailedOnePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralJournalMonthlyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralLedgerDetailedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatronageRefundComputationNoReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanBalanceMultiColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator71 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoanApplicationWithShareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4371ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4371AddedShareToLoanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyCashPositionToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator74 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DebitAccountBalanceMultiColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4372ModifiedAdditionalFieldsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfOperationMonthlyComparative2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4373ModifiedExplanationTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator75 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneralJournalPerDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralLedgerMonthlySummarizedDailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
