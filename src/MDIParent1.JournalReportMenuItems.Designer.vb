Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CreditAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneralLedgerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CashReceiptJournalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJDailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashDisbursementJournalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDJDailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralJournalToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GJDailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancialConditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfOperationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputerRegistrationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerRegistrationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnInterfaceSummarizedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckIssuanceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanChargesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintingSetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialBalanceDailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransactionCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneralLedgerMonthlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CRJPerCollectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithdrawalsPerTellerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CRJMonthlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectPrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MembersListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialBalanceDetailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserLogListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavingsInterestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DividendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateImageTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoanBalancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WitdrawalSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
