Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Timers
Imports Microsoft.Win32
Imports System.Management
Imports System.Data.OleDb

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'ScheduleOfLoansReceivableToolStripMenuItem1
        '
        Me.ScheduleOfLoansReceivableToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.ScheduleOfLoansReceivableToolStripMenuItem1.Text = "Schedule of Loans Receivable"
        Me.ScheduleOfLoansReceivableToolStripMenuItem1.Visible = False
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(297, 6)
        '
        'AgingOfReceivablesToolStripMenuItem
        '
        Me.AgingOfReceivablesToolStripMenuItem.Name = "AgingOfReceivablesToolStripMenuItem"
        Me.AgingOfReceivablesToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AgingOfReceivablesToolStripMenuItem.Text = "Aging of Receivables"
        '
        'AgingOfReceivables2ToolStripMenuItem
        '
        Me.AgingOfReceivables2ToolStripMenuItem.Name = "AgingOfReceivables2ToolStripMenuItem"
        Me.AgingOfReceivables2ToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AgingOfReceivables2ToolStripMenuItem.Text = "Aging of Receivables 2"
        '
        'AgingOfReceivables3ToolStripMenuItem
        '
        Me.AgingOfReceivables3ToolStripMenuItem.Name = "AgingOfReceivables3ToolStripMenuItem"
        Me.AgingOfReceivables3ToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AgingOfReceivables3ToolStripMenuItem.Text = "Aging of Receivables 3"
        '
        'AccountsRecOneDayToolStripMenuItem
        '
        Me.AccountsRecOneDayToolStripMenuItem.Name = "AccountsRecOneDayToolStripMenuItem"
        Me.AccountsRecOneDayToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AccountsRecOneDayToolStripMenuItem.Text = "Accounts Rec - One Day"
        Me.AccountsRecOneDayToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripMenuItem2.Text = "Aging of Loans - PAR"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripMenuItem5.Text = "Aging of Loans - PAR 2"
        '
        'AccountReceivableAnalysisToolStripMenuItem
        '
        Me.AccountReceivableAnalysisToolStripMenuItem.Name = "AccountReceivableAnalysisToolStripMenuItem"
        Me.AccountReceivableAnalysisToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AccountReceivableAnalysisToolStripMenuItem.Text = "Accounts Receivable Analysis (ARA)"
        '
        'ARAWithAddressToolStripMenuItem
        '
        Me.ARAWithAddressToolStripMenuItem.Name = "ARAWithAddressToolStripMenuItem"
        Me.ARAWithAddressToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ARAWithAddressToolStripMenuItem.Text = "Accounts Receivable Analysis with Address"
        Me.ARAWithAddressToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(297, 6)
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoanStatisticsToolStripMenuItem, Me.OtherPayablesToolStripMenuItem})
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        Me.StatisticsToolStripMenuItem.Visible = False
        '
        'LoanStatisticsToolStripMenuItem
        '
        Me.LoanStatisticsToolStripMenuItem.Name = "LoanStatisticsToolStripMenuItem"
        Me.LoanStatisticsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LoanStatisticsToolStripMenuItem.Text = "Loan Statistics"
        '
        'OtherPayablesToolStripMenuItem
        '
        Me.OtherPayablesToolStripMenuItem.Name = "OtherPayablesToolStripMenuItem"
        Me.OtherPayablesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.OtherPayablesToolStripMenuItem.Text = "Other Payables"
        Me.OtherPayablesToolStripMenuItem.Visible = False
        '
        'LoanBalancesToolStripMenuItem
        '
        Me.LoanBalancesToolStripMenuItem.Name = "LoanBalancesToolStripMenuItem"
        Me.LoanBalancesToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.LoanBalancesToolStripMenuItem.Text = "Loan Balances 2"
        Me.LoanBalancesToolStripMenuItem.Visible = False
        '
        'ForwardBalanceToolStripMenuItem1
        '
        Me.ForwardBalanceToolStripMenuItem1.Name = "ForwardBalanceToolStripMenuItem1"
        Me.ForwardBalanceToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.ForwardBalanceToolStripMenuItem1.Text = "Loan Balance"
        Me.ForwardBalanceToolStripMenuItem1.Visible = False
        '
        'CreditAccountsToolStripMenuItem
        '
        Me.CreditAccountsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScheduleBalanceToolStripMenuItem, Me.AccountBalancePerTypeToolStripMenuItem, Me.AccountBalanceMultiColumnsToolStripMenuItem, Me.AccountBalanceMultiColumnsWithGenderToolStripMenuItem, Me.ToolStripSeparator64, Me.DebitAccountBalanceToolStripMenuItem, Me.DebitAccountBalancePerTypeToolStripMenuItem, Me.DebitAccountBalanceMultiColumnsToolStripMenuItem, Me.ToolStripSeparator13, Me.LoanAccountsBalanceMultiColumnsToolStripMenuItem, Me.LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem})
        Me.CreditAccountsToolStripMenuItem.Name = "CreditAccountsToolStripMenuItem"
        Me.CreditAccountsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.CreditAccountsToolStripMenuItem.Text = "Account Balance"
        '
        'ScheduleBalanceToolStripMenuItem
        '
        Me.ScheduleBalanceToolStripMenuItem.Name = "ScheduleBalanceToolStripMenuItem"
        Me.ScheduleBalanceToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.ScheduleBalanceToolStripMenuItem.Text = "Account Balance"
        '
        'AccountBalancePerTypeToolStripMenuItem
        '
        Me.AccountBalancePerTypeToolStripMenuItem.Name = "AccountBalancePerTypeToolStripMenuItem"
        Me.AccountBalancePerTypeToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.AccountBalancePerTypeToolStripMenuItem.Text = "Account Balance Per Type"
        '
        'AccountBalanceMultiColumnsToolStripMenuItem
        '
        Me.AccountBalanceMultiColumnsToolStripMenuItem.Name = "AccountBalanceMultiColumnsToolStripMenuItem"
        Me.AccountBalanceMultiColumnsToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.AccountBalanceMultiColumnsToolStripMenuItem.Text = "Account Balance ( Multi-Columns )"
        '
        'AccountBalanceMultiColumnsWithGenderToolStripMenuItem
        '
        Me.AccountBalanceMultiColumnsWithGenderToolStripMenuItem.Name = "AccountBalanceMultiColumnsWithGenderToolStripMenuItem"
        Me.AccountBalanceMultiColumnsWithGenderToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.AccountBalanceMultiColumnsWithGenderToolStripMenuItem.Text = "Account Balance ( Multi-Columns )  Gender/Address"
        Me.AccountBalanceMultiColumnsWithGenderToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'ToolStripSeparator64
        '
        Me.ToolStripSeparator64.Name = "ToolStripSeparator64"
        Me.ToolStripSeparator64.Size = New System.Drawing.Size(363, 6)
        '
        'DebitAccountBalanceToolStripMenuItem
        '
        Me.DebitAccountBalanceToolStripMenuItem.Name = "DebitAccountBalanceToolStripMenuItem"
        Me.DebitAccountBalanceToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.DebitAccountBalanceToolStripMenuItem.Text = "Debit Account Balance"
        '
        'DebitAccountBalancePerTypeToolStripMenuItem
        '
        Me.DebitAccountBalancePerTypeToolStripMenuItem.Name = "DebitAccountBalancePerTypeToolStripMenuItem"
        Me.DebitAccountBalancePerTypeToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.DebitAccountBalancePerTypeToolStripMenuItem.Text = "Debit Account Balance Per Type"
        '
        'DebitAccountBalanceMultiColumnsToolStripMenuItem
        '
        Me.DebitAccountBalanceMultiColumnsToolStripMenuItem.Name = "DebitAccountBalanceMultiColumnsToolStripMenuItem"
        Me.DebitAccountBalanceMultiColumnsToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.DebitAccountBalanceMultiColumnsToolStripMenuItem.Text = "Debit Account Balance ( Multi-Columns )"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(363, 6)
        '
        'LoanAccountsBalanceMultiColumnsToolStripMenuItem
        '
        Me.LoanAccountsBalanceMultiColumnsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.LoanAccountsBalanceMultiColumnsToolStripMenuItem.Name = "LoanAccountsBalanceMultiColumnsToolStripMenuItem"
        Me.LoanAccountsBalanceMultiColumnsToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.LoanAccountsBalanceMultiColumnsToolStripMenuItem.Text = "Loan-Accounts Balance ( Multi-Columns )"
        '
        'LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem
        '
        Me.LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem.Name = "LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem"
        Me.LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem.Text = "Loan-Accounts Balance ( Multi-Columns ) With Gender"
        '
        'MemberLedgerPrintingToolStripMenuItem
        '
        Me.MemberLedgerPrintingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MemberLedgerPrinting2ToolStripMenuItem})
        Me.MemberLedgerPrintingToolStripMenuItem.Name = "MemberLedgerPrintingToolStripMenuItem"
        Me.MemberLedgerPrintingToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.MemberLedgerPrintingToolStripMenuItem.Text = "Member Ledger Printing"
        '
        'MemberLedgerPrinting2ToolStripMenuItem
        '
        Me.MemberLedgerPrinting2ToolStripMenuItem.Name = "MemberLedgerPrinting2ToolStripMenuItem"
        Me.MemberLedgerPrinting2ToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.MemberLedgerPrinting2ToolStripMenuItem.Text = "Member Ledger Printing"
        Me.MemberLedgerPrinting2ToolStripMenuItem.ToolTipText = "License Key Required"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(239, 6)
        '
        'MembersListToolStripMenuItem
        '
        Me.MembersListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientListToolStripMenuItem, Me.ClientList2ToolStripMenuItem, Me.BirthdayListToolStripMenuItem, Me.ClientListNoMembershipToolStripMenuItem, Me.ClientListBIRToolStripMenuItem})
        Me.MembersListToolStripMenuItem.Name = "MembersListToolStripMenuItem"
        Me.MembersListToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.MembersListToolStripMenuItem.Text = "Client List"
        '
        'ClientListToolStripMenuItem
        '
        Me.ClientListToolStripMenuItem.Name = "ClientListToolStripMenuItem"
        Me.ClientListToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ClientListToolStripMenuItem.Text = "Client List"
        '
        'ClientList2ToolStripMenuItem
        '
        Me.ClientList2ToolStripMenuItem.Name = "ClientList2ToolStripMenuItem"
        Me.ClientList2ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ClientList2ToolStripMenuItem.Text = "Client List (for Spreadsheet)"
        Me.ClientList2ToolStripMenuItem.Visible = False
        '
        'BirthdayListToolStripMenuItem
        '
        Me.BirthdayListToolStripMenuItem.Name = "BirthdayListToolStripMenuItem"
        Me.BirthdayListToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.BirthdayListToolStripMenuItem.Text = "Birthday List"
        '
        'ClientListNoMembershipToolStripMenuItem
        '
        Me.ClientListNoMembershipToolStripMenuItem.Name = "ClientListNoMembershipToolStripMenuItem"
        Me.ClientListNoMembershipToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ClientListNoMembershipToolStripMenuItem.Text = "Client List - Membership"
        '
        'ClientListBIRToolStripMenuItem
        '
        Me.ClientListBIRToolStripMenuItem.Name = "ClientListBIRToolStripMenuItem"
        Me.ClientListBIRToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ClientListBIRToolStripMenuItem.Text = "Client List - All Fields"
        '
        'ToolStripSeparator61
        '
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(239, 6)
        '
        'AuditTrailToolStripMenuItem
        '
        Me.AuditTrailToolStripMenuItem.Name = "AuditTrailToolStripMenuItem"
        Me.AuditTrailToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.AuditTrailToolStripMenuItem.Text = "Audit Trail"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(239, 6)
        '
        'BIRRequirementsToolStripMenuItem
        '
        Me.BIRRequirementsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CRJMonthlyDetailedToolStripMenuItem1, Me.CDJMonthlyDetailedOnePageToolStripMenuItem, Me.GeneralJournalMonthlyToolStripMenuItem1, Me.GeneralLedgerDetailedToolStripMenuItem1})
        Me.BIRRequirementsToolStripMenuItem.Name = "BIRRequirementsToolStripMenuItem"
        Me.BIRRequirementsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.BIRRequirementsToolStripMenuItem.Text = "BIR Requirements"
        '
        'CRJMonthlyDetailedToolStripMenuItem1
        '
        Me.CRJMonthlyDetailedToolStripMenuItem1.Name = "CRJMonthlyDetailedToolStripMenuItem1"
        Me.CRJMonthlyDetailedToolStripMenuItem1.Size = New System.Drawing.Size(319, 22)
        Me.CRJMonthlyDetailedToolStripMenuItem1.Text = "Cash Collection Journal - Monthly Detailed"
        '
        'CDJMonthlyDetailedOnePageToolStripMenuItem
        '
        Me.CDJMonthlyDetailedOnePageToolStripMenuItem.Name = "CDJMonthlyDetailedOnePageToolStripMenuItem"
        Me.CDJMonthlyDetailedOnePageToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.CDJMonthlyDetailedOnePageToolStripMenuItem.Text = "Cash Disbursement Journal - Monthly Detailed"
        '
        'GeneralJournalMonthlyToolStripMenuItem1
        '
        Me.GeneralJournalMonthlyToolStripMenuItem1.Name = "GeneralJournalMonthlyToolStripMenuItem1"
        Me.GeneralJournalMonthlyToolStripMenuItem1.Size = New System.Drawing.Size(319, 22)
        Me.GeneralJournalMonthlyToolStripMenuItem1.Text = "General Journal - Monthly"
        '
        'GeneralLedgerDetailedToolStripMenuItem1
        '
        Me.GeneralLedgerDetailedToolStripMenuItem1.Name = "GeneralLedgerDetailedToolStripMenuItem1"
        Me.GeneralLedgerDetailedToolStripMenuItem1.Size = New System.Drawing.Size(319, 22)
        Me.GeneralLedgerDetailedToolStripMenuItem1.Text = "General Ledger-Detailed"
        '
        'OthersToolStripMenuItem
        '
        Me.OthersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TotalPremiumReportToolStripMenuItem, Me.TotalPremiumReportWithLoanTypeToolStripMenuItem, Me.ToolStripSeparator68, Me.TotalMonthlyPremiumReportToolStripMenuItem, Me.TotalMonthlyPremiumForReloanReportToolStripMenuItem})
        Me.OthersToolStripMenuItem.Name = "OthersToolStripMenuItem"
        Me.OthersToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.OthersToolStripMenuItem.Text = "Others"
        Me.OthersToolStripMenuItem.Visible = False
        '
        'TotalPremiumReportToolStripMenuItem
        '
        Me.TotalPremiumReportToolStripMenuItem.Name = "TotalPremiumReportToolStripMenuItem"
        Me.TotalPremiumReportToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.TotalPremiumReportToolStripMenuItem.Text = "Total Premium Report"
        '
        'TotalPremiumReportWithLoanTypeToolStripMenuItem
        '
        Me.TotalPremiumReportWithLoanTypeToolStripMenuItem.Name = "TotalPremiumReportWithLoanTypeToolStripMenuItem"
        Me.TotalPremiumReportWithLoanTypeToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.TotalPremiumReportWithLoanTypeToolStripMenuItem.Text = "Total Premium Report - with Loan Type"
        '
        'ToolStripSeparator68
        '
        Me.ToolStripSeparator68.Name = "ToolStripSeparator68"
        Me.ToolStripSeparator68.Size = New System.Drawing.Size(276, 6)
        '
        'TotalMonthlyPremiumReportToolStripMenuItem
        '
        Me.TotalMonthlyPremiumReportToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TotalMonthlyPremiumReportToolStripMenuItem.Name = "TotalMonthlyPremiumReportToolStripMenuItem"
        Me.TotalMonthlyPremiumReportToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.TotalMonthlyPremiumReportToolStripMenuItem.Text = "Total Monthly Premium Report"
        '
        'TotalMonthlyPremiumForReloanReportToolStripMenuItem
        '
        Me.TotalMonthlyPremiumForReloanReportToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TotalMonthlyPremiumForReloanReportToolStripMenuItem.Name = "TotalMonthlyPremiumForReloanReportToolStripMenuItem"
        Me.TotalMonthlyPremiumForReloanReportToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.TotalMonthlyPremiumForReloanReportToolStripMenuItem.Text = "Total Monthly Premium Refund Report"
        '
        'ColumnInterfaceSummarizedToolStripMenuItem
        '
        Me.ColumnInterfaceSummarizedToolStripMenuItem.Name = "ColumnInterfaceSummarizedToolStripMenuItem"
        Me.ColumnInterfaceSummarizedToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ColumnInterfaceSummarizedToolStripMenuItem.Text = "Column Interface Summarized"
        Me.ColumnInterfaceSummarizedToolStripMenuItem.Visible = False
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectsToolStripMenuItem, Me.UsersToolStripMenuItem, Me.ToolStripSeparator6, Me.DocumentIssuanceToolStripMenuItem, Me.CheckIssuanceToolStripMenuItem1, Me.ToolStripSeparator7, Me.AccountSetupToolStripMenuItem, Me.DebitAccountSetupToolStripMenuItem, Me.ConsolidatedReportToolStripMenuItem, Me.ToolStripSeparator28, Me.LoanSetupToolStripMenuItem, Me.LoanChargesToolStripMenuItem1, Me.ToolStripSeparator8, Me.FiscalYearToolStripMenuItem, Me.ToolStripSeparator2, Me.PrintingSetupToolStripMenuItem1, Me.CustomPrintingToolStripMenuItem, Me.ToolStripSeparator10, Me.WitdrawalSetupToolStripMenuItem, Me.ShareCapitalSetupToolStripMenuItem, Me.ToolStripSeparator29, Me.SavingsDepositSetupToolStripMenuItem, Me.TimeDepositSetupToolStripMenuItem, Me.ToolStripSeparator32, Me.MenuOptionsToolStripMenuItem})
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.SetupToolStripMenuItem.Text = "&Setup"
        '
        'ProjectsToolStripMenuItem
        '
        Me.ProjectsToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.ProjectsToolStripMenuItem.Name = "ProjectsToolStripMenuItem"
        Me.ProjectsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ProjectsToolStripMenuItem.Text = "Project Management"
        '
        'UsersToolStripMenuItem
        '
        Me.UsersToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.UsersToolStripMenuItem.Name = "UsersToolStripMenuItem"
        Me.UsersToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.UsersToolStripMenuItem.Text = "Users Administration"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(187, 6)
        '
        'DocumentIssuanceToolStripMenuItem
        '
        Me.DocumentIssuanceToolStripMenuItem.Name = "DocumentIssuanceToolStripMenuItem"
        Me.DocumentIssuanceToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DocumentIssuanceToolStripMenuItem.Text = "Document Issuance"
        '
        'CheckIssuanceToolStripMenuItem1
        '
        Me.CheckIssuanceToolStripMenuItem1.Name = "CheckIssuanceToolStripMenuItem1"
        Me.CheckIssuanceToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.CheckIssuanceToolStripMenuItem1.Text = "Check Issuance"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(187, 6)
        '
        'AccountSetupToolStripMenuItem
        '
        Me.AccountSetupToolStripMenuItem.Name = "AccountSetupToolStripMenuItem"
        Me.AccountSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AccountSetupToolStripMenuItem.Text = "Credit Account Setup"
        '
        'DebitAccountSetupToolStripMenuItem
        '
        Me.DebitAccountSetupToolStripMenuItem.Name = "DebitAccountSetupToolStripMenuItem"
        Me.DebitAccountSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DebitAccountSetupToolStripMenuItem.Text = "Debit Account Setup"
        '
        'ConsolidatedReportToolStripMenuItem
        '
        Me.ConsolidatedReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GRFUnrealizedGainSetupToolStripMenuItem, Me.OtherAssetsSetupToolStripMenuItem, Me.OtherLiabilitiesSetupToolStripMenuItem, Me.UndividedProfitsSetupToolStripMenuItem})
        Me.ConsolidatedReportToolStripMenuItem.Name = "ConsolidatedReportToolStripMenuItem"
        Me.ConsolidatedReportToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ConsolidatedReportToolStripMenuItem.Text = "Consolidated Report"
        '
        'GRFUnrealizedGainSetupToolStripMenuItem
        '
        Me.GRFUnrealizedGainSetupToolStripMenuItem.Name = "GRFUnrealizedGainSetupToolStripMenuItem"
        Me.GRFUnrealizedGainSetupToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.GRFUnrealizedGainSetupToolStripMenuItem.Text = "GRF/Unrealized Gain Setup"
        '
        'OtherAssetsSetupToolStripMenuItem
        '
        Me.OtherAssetsSetupToolStripMenuItem.Name = "OtherAssetsSetupToolStripMenuItem"
        Me.OtherAssetsSetupToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.OtherAssetsSetupToolStripMenuItem.Text = "Other Assets Setup"
        '
        'OtherLiabilitiesSetupToolStripMenuItem
        '
        Me.OtherLiabilitiesSetupToolStripMenuItem.Name = "OtherLiabilitiesSetupToolStripMenuItem"
        Me.OtherLiabilitiesSetupToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.OtherLiabilitiesSetupToolStripMenuItem.Text = "Other Liabilities Setup"
        '
        'UndividedProfitsSetupToolStripMenuItem
        '
        Me.UndividedProfitsSetupToolStripMenuItem.Name = "UndividedProfitsSetupToolStripMenuItem"
        Me.UndividedProfitsSetupToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.UndividedProfitsSetupToolStripMenuItem.Text = "Undivided Profits Setup"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(187, 6)
        '
        'LoanSetupToolStripMenuItem
        '
        Me.LoanSetupToolStripMenuItem.Name = "LoanSetupToolStripMenuItem"
        Me.LoanSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.LoanSetupToolStripMenuItem.Text = "Loan Setup"
        '
        'LoanChargesToolStripMenuItem1
        '
        Me.LoanChargesToolStripMenuItem1.Name = "LoanChargesToolStripMenuItem1"
        Me.LoanChargesToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.LoanChargesToolStripMenuItem1.Text = "Loan Charges"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(187, 6)
        '
        'FiscalYearToolStripMenuItem
        '
        Me.FiscalYearToolStripMenuItem.Name = "FiscalYearToolStripMenuItem"
        Me.FiscalYearToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.FiscalYearToolStripMenuItem.Text = "Fiscal Year "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'PrintingSetupToolStripMenuItem1
        '
        Me.PrintingSetupToolStripMenuItem1.Name = "PrintingSetupToolStripMenuItem1"
        Me.PrintingSetupToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.PrintingSetupToolStripMenuItem1.Text = "Printing Setup"
        '
        'CustomPrintingToolStripMenuItem
        '
        Me.CustomPrintingToolStripMenuItem.Name = "CustomPrintingToolStripMenuItem"
        Me.CustomPrintingToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CustomPrintingToolStripMenuItem.Text = "Custom Printing"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(187, 6)
        '
        'WitdrawalSetupToolStripMenuItem
        '
        Me.WitdrawalSetupToolStripMenuItem.Name = "WitdrawalSetupToolStripMenuItem"
        Me.WitdrawalSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.WitdrawalSetupToolStripMenuItem.Text = "Withdrawal Setup"
        '
        'ShareCapitalSetupToolStripMenuItem
        '
        Me.ShareCapitalSetupToolStripMenuItem.Name = "ShareCapitalSetupToolStripMenuItem"
        Me.ShareCapitalSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ShareCapitalSetupToolStripMenuItem.Text = "Share Capital Setup"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(187, 6)
        '
        'SavingsDepositSetupToolStripMenuItem
        '
        Me.SavingsDepositSetupToolStripMenuItem.Name = "SavingsDepositSetupToolStripMenuItem"
        Me.SavingsDepositSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SavingsDepositSetupToolStripMenuItem.Text = "Savings Deposit Setup"
        '
        'TimeDepositSetupToolStripMenuItem
        '
        Me.TimeDepositSetupToolStripMenuItem.Name = "TimeDepositSetupToolStripMenuItem"
        Me.TimeDepositSetupToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TimeDepositSetupToolStripMenuItem.Text = "Time Deposit Setup"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(187, 6)
        '
        'MenuOptionsToolStripMenuItem
        '
        Me.MenuOptionsToolStripMenuItem.Name = "MenuOptionsToolStripMenuItem"
        Me.MenuOptionsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MenuOptionsToolStripMenuItem.Text = "Menu Options"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangePasswordToolStripMenuItem, Me.ToolStripSeparator19, Me.BackupDataToolStripMenuItem, Me.RestoreDataToolStripMenuItem, Me.CreateImageTableToolStripMenuItem, Me.ToolStripSeparator16, Me.TransactionCheckToolStripMenuItem, Me.UnpostedTransactionToolStripMenuItem, Me.ToolStripSeparator3, Me.UserLogListToolStripMenuItem, Me.ImportToTransaction2ToolStripMenuItem, Me.DataAnalysisToolStripMenuItem, Me.RetrieveDataToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(46, 20)
        Me.ToolsMenu.Text = "T&ools"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(185, 6)
        '
        'BackupDataToolStripMenuItem
        '
        Me.BackupDataToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.BackupDataToolStripMenuItem.Name = "BackupDataToolStripMenuItem"
        Me.BackupDataToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.BackupDataToolStripMenuItem.Text = "Backup Data"
        '
        'RestoreDataToolStripMenuItem
        '
        Me.RestoreDataToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.RestoreDataToolStripMenuItem.Name = "RestoreDataToolStripMenuItem"
        Me.RestoreDataToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.RestoreDataToolStripMenuItem.Text = "Restore Data"
        '
        'CreateImageTableToolStripMenuItem
        '
        Me.CreateImageTableToolStripMenuItem.Name = "CreateImageTableToolStripMenuItem"
        Me.CreateImageTableToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CreateImageTableToolStripMenuItem.Text = "Create Image Table"
        Me.CreateImageTableToolStripMenuItem.ToolTipText = "Recreate the image table "
        Me.CreateImageTableToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(185, 6)
        '
        'TransactionCheckToolStripMenuItem
        '
        Me.TransactionCheckToolStripMenuItem.Name = "TransactionCheckToolStripMenuItem"
        Me.TransactionCheckToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.TransactionCheckToolStripMenuItem.Text = "Transaction Check"
        '
        'UnpostedTransactionToolStripMenuItem
        '
        Me.UnpostedTransactionToolStripMenuItem.Name = "UnpostedTransactionToolStripMenuItem"
        Me.UnpostedTransactionToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.UnpostedTransactionToolStripMenuItem.Text = "Unposted Transaction"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(185, 6)
        '
        'UserLogListToolStripMenuItem
        '
        Me.UserLogListToolStripMenuItem.Name = "UserLogListToolStripMenuItem"
        Me.UserLogListToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.UserLogListToolStripMenuItem.Text = "User Log List"
        '
        'ImportToTransaction2ToolStripMenuItem
        '
        Me.ImportToTransaction2ToolStripMenuItem.Name = "ImportToTransaction2ToolStripMenuItem"
        Me.ImportToTransaction2ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ImportToTransaction2ToolStripMenuItem.Text = "Import To Transaction"
        '
        'DataAnalysisToolStripMenuItem
        '
        Me.DataAnalysisToolStripMenuItem.Name = "DataAnalysisToolStripMenuItem"
        Me.DataAnalysisToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DataAnalysisToolStripMenuItem.Text = "Data Extractor"
        '
        'RetrieveDataToolStripMenuItem
        '
        Me.RetrieveDataToolStripMenuItem.Name = "RetrieveDataToolStripMenuItem"
        Me.RetrieveDataToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.RetrieveDataToolStripMenuItem.Text = "Retrieve Data"
        Me.RetrieveDataToolStripMenuItem.Visible = False
        '
        'DatabaseToolStripMenuItem
        '
        Me.DatabaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseUpdate4800ToolStripMenuItem, Me.DatabaseUpdate4600ToolStripMenuItem, Me.DatabaseUpdate4500ToolStripMenuItem, Me.DatabaseUpdate4400ToolStripMenuItem, Me.DatabaseUpdate4391ToolStripMenuItem, Me.DatabaseUpdate4390ToolStripMenuItem, Me.DatabaseUpdate4380ToolStripMenuItem, Me.DatabaseUpdate4371ToolStripMenuItem, Me.DatabaseUpdate4361ToolStripMenuItem, Me.DatabaseUpdate43ToolStripMenuItem, Me.ToolStripSeparator67, Me.DatabaseUpdate42ToolStripMenuItem, Me.ToolStripSeparator50, Me.DatabaseUpdate4ToolStripMenuItem, Me.UtilityToolStripMenuItem, Me.DatabaseUpdate5000ToolStripMenuItem})
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        Me.DatabaseToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.DatabaseToolStripMenuItem.Text = "Database"
        '
        'DatabaseUpdate4800ToolStripMenuItem
        '
        Me.DatabaseUpdate4800ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4800IRColumnAddedToolStripMenuItem, Me.Version4800EmailAdjustedToolStripMenuItem, Me.Version4800AddProjectToCollectorToolStripMenuItem})
        Me.DatabaseUpdate4800ToolStripMenuItem.Name = "DatabaseUpdate4800ToolStripMenuItem"
        Me.DatabaseUpdate4800ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4800ToolStripMenuItem.Text = "Database Update 4.8.0.0"
        '
        'Version4800IRColumnAddedToolStripMenuItem
        '
        Me.Version4800IRColumnAddedToolStripMenuItem.Name = "Version4800IRColumnAddedToolStripMenuItem"
        Me.Version4800IRColumnAddedToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.Version4800IRColumnAddedToolStripMenuItem.Text = "Version 4.8.0.0 - IR Column added"
        '
        'Version4800EmailAdjustedToolStripMenuItem
        '
        Me.Version4800EmailAdjustedToolStripMenuItem.Name = "Version4800EmailAdjustedToolStripMenuItem"
        Me.Version4800EmailAdjustedToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.Version4800EmailAdjustedToolStripMenuItem.Text = "Version 4.8.0.0 - Email adjusted"
        '
        'Version4800AddProjectToCollectorToolStripMenuItem
        '
        Me.Version4800AddProjectToCollectorToolStripMenuItem.Name = "Version4800AddProjectToCollectorToolStripMenuItem"
        Me.Version4800AddProjectToCollectorToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.Version4800AddProjectToCollectorToolStripMenuItem.Text = "Version 4.8.0.0 - Add Project to Collector"
        '
        'DatabaseUpdate4600ToolStripMenuItem
        '
        Me.DatabaseUpdate4600ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4600IndividualHoldoutToolStripMenuItem, Me.Version4600MenuOptionsVerificationToolStripMenuItem, Me.Version4600MenuOptionsVerificationToolStripMenuItem1})
        Me.DatabaseUpdate4600ToolStripMenuItem.Name = "DatabaseUpdate4600ToolStripMenuItem"
        Me.DatabaseUpdate4600ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4600ToolStripMenuItem.Text = "Database Update 4.6.0.0"
        '
        'Version4600IndividualHoldoutToolStripMenuItem
        '
        Me.Version4600IndividualHoldoutToolStripMenuItem.Name = "Version4600IndividualHoldoutToolStripMenuItem"
        Me.Version4600IndividualHoldoutToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.Version4600IndividualHoldoutToolStripMenuItem.Text = "Version 4.6.0.0 - Individual Hold-out"
        '
        'Version4600MenuOptionsVerificationToolStripMenuItem
        '
        Me.Version4600MenuOptionsVerificationToolStripMenuItem.Name = "Version4600MenuOptionsVerificationToolStripMenuItem"
        Me.Version4600MenuOptionsVerificationToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Me.Version4600MenuOptionsVerificationToolStripMenuItem.Text = "Version 4.6.0.0 - Menu Options Verification"
        '
        'Version4600MenuOptionsVerificationToolStripMenuItem1
        '
        Me.Version4600MenuOptionsVerificationToolStripMenuItem1.Name = "Version4600MenuOptionsVerificationToolStripMenuItem1"
        Me.Version4600MenuOptionsVerificationToolStripMenuItem1.Size = New System.Drawing.Size(347, 22)
        Me.Version4600MenuOptionsVerificationToolStripMenuItem1.Text = "Version 4.6.0.0 - Menu Options Financial Statements"
        '
        'DatabaseUpdate4500ToolStripMenuItem
        '
        Me.DatabaseUpdate4500ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4501SignatoriesPerProjectToolStripMenuItem, Me.Version4501OtherAssetsSetupToolStripMenuItem, Me.Version4502UndividedProfitsToolStripMenuItem, Me.Version5402ConsolidatedInterfaceToolStripMenuItem, Me.Version4503DueFromToolStripMenuItem})
        Me.DatabaseUpdate4500ToolStripMenuItem.Name = "DatabaseUpdate4500ToolStripMenuItem"
        Me.DatabaseUpdate4500ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4500ToolStripMenuItem.Text = "Database Update 4.5.0.0"
        '
        'Version4501SignatoriesPerProjectToolStripMenuItem
        '
        Me.Version4501SignatoriesPerProjectToolStripMenuItem.Name = "Version4501SignatoriesPerProjectToolStripMenuItem"
        Me.Version4501SignatoriesPerProjectToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.Version4501SignatoriesPerProjectToolStripMenuItem.Text = "Version 4.5.0.1 - Signatories per Project"
        '
        'Version4501OtherAssetsSetupToolStripMenuItem
        '
        Me.Version4501OtherAssetsSetupToolStripMenuItem.Name = "Version4501OtherAssetsSetupToolStripMenuItem"
        Me.Version4501OtherAssetsSetupToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.Version4501OtherAssetsSetupToolStripMenuItem.Text = "Version 4.5.0.2 - Other Assets Setup"
        '
        'Version4502UndividedProfitsToolStripMenuItem
        '
        Me.Version4502UndividedProfitsToolStripMenuItem.Name = "Version4502UndividedProfitsToolStripMenuItem"
        Me.Version4502UndividedProfitsToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.Version4502UndividedProfitsToolStripMenuItem.Text = "Version 4.5.0.2 - Undivided Profits"
        '
        'Version5402ConsolidatedInterfaceToolStripMenuItem
        '
        Me.Version5402ConsolidatedInterfaceToolStripMenuItem.Name = "Version5402ConsolidatedInterfaceToolStripMenuItem"
        Me.Version5402ConsolidatedInterfaceToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.Version5402ConsolidatedInterfaceToolStripMenuItem.Text = "Version 4.5.0.2 - Consolidated Interface"
        '
        'Version4503DueFromToolStripMenuItem
        '
        Me.Version4503DueFromToolStripMenuItem.Name = "Version4503DueFromToolStripMenuItem"
        Me.Version4503DueFromToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.Version4503DueFromToolStripMenuItem.Text = "Version 4.5.0.3 - Due From"
        '
        'DatabaseUpdate4400ToolStripMenuItem
        '
        Me.DatabaseUpdate4400ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4401AddPhilhealthFieldToolStripMenuItem})
        Me.DatabaseUpdate4400ToolStripMenuItem.Name = "DatabaseUpdate4400ToolStripMenuItem"
        Me.DatabaseUpdate4400ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4400ToolStripMenuItem.Text = "Database Update 4.4.0.0"
        '
        'Version4401AddPhilhealthFieldToolStripMenuItem
        '
        Me.Version4401AddPhilhealthFieldToolStripMenuItem.Name = "Version4401AddPhilhealthFieldToolStripMenuItem"
        Me.Version4401AddPhilhealthFieldToolStripMenuItem.Size = New System.Drawing.Size(268, 22)
        Me.Version4401AddPhilhealthFieldToolStripMenuItem.Text = "Version 4.4.0.2 - Add Philhealth fields"
        '
        'DatabaseUpdate4391ToolStripMenuItem
        '
        Me.DatabaseUpdate4391ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add2DigitsToDocumentToolStripMenuItem})
        Me.DatabaseUpdate4391ToolStripMenuItem.Name = "DatabaseUpdate4391ToolStripMenuItem"
        Me.DatabaseUpdate4391ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4391ToolStripMenuItem.Text = "Database Update 4.3.9.1"
        '
        'Add2DigitsToDocumentToolStripMenuItem
        '
        Me.Add2DigitsToDocumentToolStripMenuItem.Name = "Add2DigitsToDocumentToolStripMenuItem"
        Me.Add2DigitsToDocumentToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.Add2DigitsToDocumentToolStripMenuItem.Text = "Add 2 digits to Document"
        '
        'DatabaseUpdate4390ToolStripMenuItem
        '
        Me.DatabaseUpdate4390ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewUserAccessLoanBalanceToolStripMenuItem, Me.ORPrintingReprintStatusToolStripMenuItem, Me.HoldOutAmountWithdrawalToolStripMenuItem, Me.HealthCareFieldOnClientToolStripMenuItem, Me.CancelledCheckToolStripMenuItem})
        Me.DatabaseUpdate4390ToolStripMenuItem.Name = "DatabaseUpdate4390ToolStripMenuItem"
        Me.DatabaseUpdate4390ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4390ToolStripMenuItem.Text = "Database Update 4.3.9.0"
        '
        'AddNewUserAccessLoanBalanceToolStripMenuItem
        '
        Me.AddNewUserAccessLoanBalanceToolStripMenuItem.Name = "AddNewUserAccessLoanBalanceToolStripMenuItem"
        Me.AddNewUserAccessLoanBalanceToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.AddNewUserAccessLoanBalanceToolStripMenuItem.Text = "Add new user access- Loan Balance"
        '
        'ORPrintingReprintStatusToolStripMenuItem
        '
        Me.ORPrintingReprintStatusToolStripMenuItem.Name = "ORPrintingReprintStatusToolStripMenuItem"
        Me.ORPrintingReprintStatusToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ORPrintingReprintStatusToolStripMenuItem.Text = "OR Printing Reprint Status"
        '
        'HoldOutAmountWithdrawalToolStripMenuItem
        '
        Me.HoldOutAmountWithdrawalToolStripMenuItem.Name = "HoldOutAmountWithdrawalToolStripMenuItem"
        Me.HoldOutAmountWithdrawalToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.HoldOutAmountWithdrawalToolStripMenuItem.Text = "Hold-Out Amount for Withdrawal"
        '
        'HealthCareFieldOnClientToolStripMenuItem
        '
        Me.HealthCareFieldOnClientToolStripMenuItem.Name = "HealthCareFieldOnClientToolStripMenuItem"
        Me.HealthCareFieldOnClientToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.HealthCareFieldOnClientToolStripMenuItem.Text = "Health Care field on Client"
        '
        'CancelledCheckToolStripMenuItem
        '
        Me.CancelledCheckToolStripMenuItem.Name = "CancelledCheckToolStripMenuItem"
        Me.CancelledCheckToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CancelledCheckToolStripMenuItem.Text = "Cancelled Check"
        '
        'DatabaseUpdate4380ToolStripMenuItem
        '
        Me.DatabaseUpdate4380ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateDecliningLoanToolStripMenuItem})
        Me.DatabaseUpdate4380ToolStripMenuItem.Name = "DatabaseUpdate4380ToolStripMenuItem"
        Me.DatabaseUpdate4380ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4380ToolStripMenuItem.Text = "Database Update 4.3.8.0"
        '
        'UpdateDecliningLoanToolStripMenuItem
        '
        Me.UpdateDecliningLoanToolStripMenuItem.Name = "UpdateDecliningLoanToolStripMenuItem"
        Me.UpdateDecliningLoanToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UpdateDecliningLoanToolStripMenuItem.Text = "Update Declining Loan"
        '
        'DatabaseUpdate4371ToolStripMenuItem
        '
        Me.DatabaseUpdate4371ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4375LedgerPrintingTagToolStripMenuItem, Me.Version4374AddedCollectorToClientToolStripMenuItem, Me.Version4373ModifiedExplanationTableToolStripMenuItem, Me.ToolStripSeparator75, Me.Version4371AddedShareToLoanToolStripMenuItem, Me.Version4372ModifiedAdditionalFieldsToolStripMenuItem})
        Me.DatabaseUpdate4371ToolStripMenuItem.Name = "DatabaseUpdate4371ToolStripMenuItem"
        Me.DatabaseUpdate4371ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4371ToolStripMenuItem.Text = "Database Update 4.3.7.0"
        '
        'Version4375LedgerPrintingTagToolStripMenuItem
        '
        Me.Version4375LedgerPrintingTagToolStripMenuItem.Name = "Version4375LedgerPrintingTagToolStripMenuItem"
        Me.Version4375LedgerPrintingTagToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.Version4375LedgerPrintingTagToolStripMenuItem.Text = "Version 4.3.7.5 - Ledger Printing Tag"
        '
        'Version4374AddedCollectorToClientToolStripMenuItem
        '
        Me.Version4374AddedCollectorToClientToolStripMenuItem.Name = "Version4374AddedCollectorToClientToolStripMenuItem"
        Me.Version4374AddedCollectorToClientToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.Version4374AddedCollectorToClientToolStripMenuItem.Text = "Version 4.3.7.4 - Added Collector to Client"
        '
        'Version4373ModifiedExplanationTableToolStripMenuItem
        '
        Me.Version4373ModifiedExplanationTableToolStripMenuItem.Name = "Version4373ModifiedExplanationTableToolStripMenuItem"
        Me.Version4373ModifiedExplanationTableToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.Version4373ModifiedExplanationTableToolStripMenuItem.Text = "Version 4.3.7.3 - Modified Explanation Table"
        '
        'ToolStripSeparator75
        '
        Me.ToolStripSeparator75.Name = "ToolStripSeparator75"
        Me.ToolStripSeparator75.Size = New System.Drawing.Size(299, 6)
        '
        'Version4371AddedShareToLoanToolStripMenuItem
        '
        Me.Version4371AddedShareToLoanToolStripMenuItem.Name = "Version4371AddedShareToLoanToolStripMenuItem"
        Me.Version4371AddedShareToLoanToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.Version4371AddedShareToLoanToolStripMenuItem.Text = "Version 4.3.7.2 - Added Share to Loan"
        '
        'Version4372ModifiedAdditionalFieldsToolStripMenuItem
        '
        Me.Version4372ModifiedAdditionalFieldsToolStripMenuItem.Name = "Version4372ModifiedAdditionalFieldsToolStripMenuItem"
        Me.Version4372ModifiedAdditionalFieldsToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.Version4372ModifiedAdditionalFieldsToolStripMenuItem.Text = "Version 4.3.7.2 - Modified Additional Fields"
        '
        'DatabaseUpdate4361ToolStripMenuItem
        '
        Me.DatabaseUpdate4361ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4362DateClosedAddedToolStripMenuItem})
        Me.DatabaseUpdate4361ToolStripMenuItem.Name = "DatabaseUpdate4361ToolStripMenuItem"
        Me.DatabaseUpdate4361ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate4361ToolStripMenuItem.Text = "Database Update 4.3.6.2"
        '
        'Version4362DateClosedAddedToolStripMenuItem
        '
        Me.Version4362DateClosedAddedToolStripMenuItem.Name = "Version4362DateClosedAddedToolStripMenuItem"
        Me.Version4362DateClosedAddedToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.Version4362DateClosedAddedToolStripMenuItem.Text = "Version 4.3.6.2 - Date Closed Added"
        '
        'DatabaseUpdate43ToolStripMenuItem
        '
        Me.DatabaseUpdate43ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Version4361PrivacyAccountAccesToolStripMenuItem, Me.Version4361HeadAccountToolStripMenuItem, Me.Version4360AddDecimalToInterestRateToolStripMenuItem, Me.Version4350CollectionListParametersToolStripMenuItem, Me.Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem, Me.Version4347SalesJournalTransactionToolStripMenuItem, Me.Version4344PurchaseJournalTransactionToolStripMenuItem, Me.Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem, Me.Version4340AddedPasswordFieldToClientToolStripMenuItem, Me.ToolStripSeparator5, Me.Version4329AddedAccountVerificatio3MenuToolStripMenuItem, Me.Version4328PettyCashFundTableToolStripMenuItem, Me.Version4327SavingsInterestDocAddedToolStripMenuItem, Me.Version4320VariableValueAdjustedToolStripMenuItem, Me.Version4320TranSummaryFieldToolStripMenuItem, Me.ToolStripSeparator76, Me.Version4319BankReconToolStripMenuItem, Me.Version4319AuditTrailToolStripMenuItem, Me.Version4316LoanWithBenefitsDeductionToolStripMenuItem, Me.ToolStripSeparator77, Me.Version4304AddLastNameInNotFoundToolStripMenuItem, Me.Version4302ItemExplanationToolStripMenuItem, Me.Version4301LoanApplicationCarToolStripMenuItem, Me.Version4300LoanApplicationHousingToolStripMenuItem})
        Me.DatabaseUpdate43ToolStripMenuItem.Name = "DatabaseUpdate43ToolStripMenuItem"
        Me.DatabaseUpdate43ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.DatabaseUpdate43ToolStripMenuItem.Text = "Database Update 4.3"
        '
        'Version4361PrivacyAccountAccesToolStripMenuItem
        '
        Me.Version4361PrivacyAccountAccesToolStripMenuItem.Name = "Version4361PrivacyAccountAccesToolStripMenuItem"
        Me.Version4361PrivacyAccountAccesToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4361PrivacyAccountAccesToolStripMenuItem.Text = "Version 4.3.6.1 - Privacy Account Access"
        '
        'Version4361HeadAccountToolStripMenuItem
        '
        Me.Version4361HeadAccountToolStripMenuItem.Name = "Version4361HeadAccountToolStripMenuItem"
        Me.Version4361HeadAccountToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4361HeadAccountToolStripMenuItem.Text = "Version 4.3.6.1 - Head Account"
        '
        'Version4360AddDecimalToInterestRateToolStripMenuItem
        '
        Me.Version4360AddDecimalToInterestRateToolStripMenuItem.Name = "Version4360AddDecimalToInterestRateToolStripMenuItem"
        Me.Version4360AddDecimalToInterestRateToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4360AddDecimalToInterestRateToolStripMenuItem.Text = "Version 4.3.6.0 - Add decimal to Interest Rate"
        '
        'Version4350CollectionListParametersToolStripMenuItem
        '
        Me.Version4350CollectionListParametersToolStripMenuItem.Name = "Version4350CollectionListParametersToolStripMenuItem"
        Me.Version4350CollectionListParametersToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4350CollectionListParametersToolStripMenuItem.Text = "Version 4.3.5.0 - Collection List Parameters"
        '
        'Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem
        '
        Me.Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem.Name = "Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem"
        Me.Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem.Text = "Version 4.3.5.0 - Add user access, Adjustment Generator"
        '
        'Version4347SalesJournalTransactionToolStripMenuItem
        '
        Me.Version4347SalesJournalTransactionToolStripMenuItem.Name = "Version4347SalesJournalTransactionToolStripMenuItem"
        Me.Version4347SalesJournalTransactionToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4347SalesJournalTransactionToolStripMenuItem.Text = "Version 4.3.4.7 - Sales Journal Transaction"
        '
        'Version4344PurchaseJournalTransactionToolStripMenuItem
        '
        Me.Version4344PurchaseJournalTransactionToolStripMenuItem.Name = "Version4344PurchaseJournalTransactionToolStripMenuItem"
        Me.Version4344PurchaseJournalTransactionToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4344PurchaseJournalTransactionToolStripMenuItem.Text = "Version 4.3.4.4 - Purchase Journal Transaction"
        '
        'Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem
        '
        Me.Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem.Name = "Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem"
        Me.Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem.Text = "Version 4.3.4.0 - Add new user access, Document/Check Issuance"
        '
        'Version4340AddedPasswordFieldToClientToolStripMenuItem
        '
        Me.Version4340AddedPasswordFieldToClientToolStripMenuItem.Name = "Version4340AddedPasswordFieldToClientToolStripMenuItem"
        Me.Version4340AddedPasswordFieldToClientToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4340AddedPasswordFieldToClientToolStripMenuItem.Text = "Version 4.3.4.0 - Added password field to Client"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(413, 6)
        '
        'Version4329AddedAccountVerificatio3MenuToolStripMenuItem
        '
        Me.Version4329AddedAccountVerificatio3MenuToolStripMenuItem.Name = "Version4329AddedAccountVerificatio3MenuToolStripMenuItem"
        Me.Version4329AddedAccountVerificatio3MenuToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.Version4329AddedAccountVerificatio3MenuToolStripMenuItem.Text = "Version 4.3.2.9 - Added Account Verification  3 menu"
        '
        'Version4328PettyCashFundTableToolStripMenuItem
        '
        Me.Version4328PettyCashFundTableToolStripMenuItem.Name = "Version4328PettyCashFundTableToolStripMenuItem"
    End Sub
#End Region

End Class
