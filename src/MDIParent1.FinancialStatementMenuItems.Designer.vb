Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents BalSheetYearlyCompToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfOperationYearlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalSheetYearlyCompSumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementYearlyCompSumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4400ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4401AddPhilhealthFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceSheetConsolidatedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceSheetConsolidated2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4500ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4501SignatoriesPerProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialStatementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfFinancialConditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfFinancialConditionYearlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfFinancialConditionConsolidatedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatementOfIncomeAndExpensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ScheduleOfLoansReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosingEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountBalanceMultiColumnsWithGenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsolidatedReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GRFUnrealizedGainSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherAssetsSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherLiabilitiesSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4501OtherAssetsSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4502UndividedProfitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
