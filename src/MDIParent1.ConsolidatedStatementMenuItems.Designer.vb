Partial Class MDIParent1
    Inherits System.Windows.Forms.Form


    Friend WithEvents UndividedProfitsSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate5000ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version5000ModifiedUsersTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version5000AddUserEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version5000ClientPasswordModifiedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialStatementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sheet1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sheet2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sheet3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialConditionYearlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeAndExpenseYearlyComparativeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialConditionConsolidatedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeAndExpensesConsolidatedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialConditionConsolidatedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeAndExpensesConsolidatedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GRFUnrealizedGainSetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndividedProfitsSetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherAssetsSetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherLiabilitiesSetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsolidatedSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version5402ConsolidatedInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleOfLoansReceivableToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DueFromToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4503DueFromToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialConditionFiscalYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfOperationFiscalYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfOperationWithRangeFiscalYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
