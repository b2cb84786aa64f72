Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the MDI Form Designer
    'It can be modified using the MDI Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Version4328PettyCashFundTableToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4328PettyCashFundTableToolStripMenuItem.Text = "Version 4.3.2.8 - Petty Cash Fund table"
        '
        'Version4327SavingsInterestDocAddedToolStripMenuItem
        '
        Version4327SavingsInterestDocAddedToolStripMenuItem.Name = "Version4327SavingsInterestDocAddedToolStripMenuItem"
        Version4327SavingsInterestDocAddedToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4327SavingsInterestDocAddedToolStripMenuItem.Text = "Version 4.3.2.7 - Savings Interest Doc Added"
        '
        'Version4320VariableValueAdjustedToolStripMenuItem
        '
        Version4320VariableValueAdjustedToolStripMenuItem.Name = "Version4320VariableValueAdjustedToolStripMenuItem"
        Version4320VariableValueAdjustedToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4320VariableValueAdjustedToolStripMenuItem.Text = "Version 4.3.2.0 - Variable Value adjusted"
        '
        'Version4320TranSummaryFieldToolStripMenuItem
        '
        Version4320TranSummaryFieldToolStripMenuItem.Name = "Version4320TranSummaryFieldToolStripMenuItem"
        Version4320TranSummaryFieldToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4320TranSummaryFieldToolStripMenuItem.Text = "Version 4.3.2.0 - Tran Summary field"
        '
        'ToolStripSeparator76
        '
        ToolStripSeparator76.Name = "ToolStripSeparator76"
        ToolStripSeparator76.Size = New System.Drawing.Size(413, 6)
        '
        'Version4319BankReconToolStripMenuItem
        '
        Version4319BankReconToolStripMenuItem.Name = "Version4319BankReconToolStripMenuItem"
        Version4319BankReconToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4319BankReconToolStripMenuItem.Text = "Version 4.3.1.9 - Bank Recon"
        '
        'Version4319AuditTrailToolStripMenuItem
        '
        Version4319AuditTrailToolStripMenuItem.Name = "Version4319AuditTrailToolStripMenuItem"
        Version4319AuditTrailToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4319AuditTrailToolStripMenuItem.Text = "Version 4.3.1.9 - Audit Trail"
        '
        'Version4316LoanWithBenefitsDeductionToolStripMenuItem
        '
        Version4316LoanWithBenefitsDeductionToolStripMenuItem.Name = "Version4316LoanWithBenefitsDeductionToolStripMenuItem"
        Version4316LoanWithBenefitsDeductionToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4316LoanWithBenefitsDeductionToolStripMenuItem.Text = "Version 4.3.1.6 - Loan with Benefits Deduction"
        '
        'ToolStripSeparator77
        '
        ToolStripSeparator77.Name = "ToolStripSeparator77"
        ToolStripSeparator77.Size = New System.Drawing.Size(413, 6)
        '
        'Version4304AddLastNameInNotFoundToolStripMenuItem
        '
        Version4304AddLastNameInNotFoundToolStripMenuItem.Name = "Version4304AddLastNameInNotFoundToolStripMenuItem"
        Version4304AddLastNameInNotFoundToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4304AddLastNameInNotFoundToolStripMenuItem.Text = "Version 4.3.0.4 - Refresh Not Found Table"
        '
        'Version4302ItemExplanationToolStripMenuItem
        '
        Version4302ItemExplanationToolStripMenuItem.Name = "Version4302ItemExplanationToolStripMenuItem"
        Version4302ItemExplanationToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4302ItemExplanationToolStripMenuItem.Text = "Version 4.3.0.2 - Item Explanation"
        '
        'Version4301LoanApplicationCarToolStripMenuItem
        '
        Version4301LoanApplicationCarToolStripMenuItem.Name = "Version4301LoanApplicationCarToolStripMenuItem"
        Version4301LoanApplicationCarToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4301LoanApplicationCarToolStripMenuItem.Text = "Version 4.3.0.1 - Loan Application Car"
        '
        'Version4300LoanApplicationHousingToolStripMenuItem
        '
        Version4300LoanApplicationHousingToolStripMenuItem.Name = "Version4300LoanApplicationHousingToolStripMenuItem"
        Version4300LoanApplicationHousingToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Version4300LoanApplicationHousingToolStripMenuItem.Text = "Version 4.3.0.0 - Loan Application Housing"
        '
        'ToolStripSeparator67
        '
        ToolStripSeparator67.Name = "ToolStripSeparator67"
        ToolStripSeparator67.Size = New System.Drawing.Size(196, 6)
        '
        'DatabaseUpdate42ToolStripMenuItem
        '
        DatabaseUpdate42ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Version4294TransCodeToolStripMenuItem, ToolStripSeparator66, Version4291GL3rdLevelIndexToolStripMenuItem, Version4291ShortNameUniqueToolStripMenuItem, Version4291ProjectDescriptionExpandedToolStripMenuItem, ToolStripSeparator65, Version4254MenuOptionBatchPDCPaymentToolStripMenuItem, ToolStripSeparator56, Version4248ImportForBillingToolStripMenuItem, Version4246SavingsInterest3ToolStripMenuItem, Version4244InterestDiminishingToolStripMenuItem, Version4243SubscribedCapitalToolStripMenuItem, Version4241MenuOptionCollection3ToolStripMenuItem, ToolStripSeparator57, Version4239InitialSetupModeToolStripMenuItem, Version4234PDCAddServiceFeeToolStripMenuItem, Version4230NewDocZALVATIAToolStripMenuItem, ToolStripSeparator58, Version4228LoanMigrationGroupToolStripMenuItem, Version4224MenuOptionCollection2ToolStripMenuItem, ToolStripSeparator59, Version4203MenuOptionToolStripMenuItem, Version4211PDCToolStripMenuItem, ToolStripSeparator51, Version4204ServiceAmountSetupToolStripMenuItem})
        DatabaseUpdate42ToolStripMenuItem.Name = "DatabaseUpdate42ToolStripMenuItem"
        DatabaseUpdate42ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        DatabaseUpdate42ToolStripMenuItem.Text = "Database Update 4.2"
        '
        'Version4294TransCodeToolStripMenuItem
        '
        Version4294TransCodeToolStripMenuItem.Name = "Version4294TransCodeToolStripMenuItem"
        Version4294TransCodeToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4294TransCodeToolStripMenuItem.Text = "Version 4.2.9.4 - Trans Code"
        '
        'ToolStripSeparator66
        '
        ToolStripSeparator66.Name = "ToolStripSeparator66"
        ToolStripSeparator66.Size = New System.Drawing.Size(344, 6)
        '
        'Version4291GL3rdLevelIndexToolStripMenuItem
        '
        Version4291GL3rdLevelIndexToolStripMenuItem.Name = "Version4291GL3rdLevelIndexToolStripMenuItem"
        Version4291GL3rdLevelIndexToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4291GL3rdLevelIndexToolStripMenuItem.Text = "Version 4.2.9.1 - GL 3rd Level Index"
        '
        'Version4291ShortNameUniqueToolStripMenuItem
        '
        Version4291ShortNameUniqueToolStripMenuItem.Name = "Version4291ShortNameUniqueToolStripMenuItem"
        Version4291ShortNameUniqueToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4291ShortNameUniqueToolStripMenuItem.Text = "Version 4.2.9.1 - Short Name Unique Index"
        '
        'Version4291ProjectDescriptionExpandedToolStripMenuItem
        '
        Version4291ProjectDescriptionExpandedToolStripMenuItem.Name = "Version4291ProjectDescriptionExpandedToolStripMenuItem"
        Version4291ProjectDescriptionExpandedToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4291ProjectDescriptionExpandedToolStripMenuItem.Text = "Version 4.2.9.1 - Project Description expanded"
        '
        'ToolStripSeparator65
        '
        ToolStripSeparator65.Name = "ToolStripSeparator65"
        ToolStripSeparator65.Size = New System.Drawing.Size(344, 6)
        '
        'Version4254MenuOptionBatchPDCPaymentToolStripMenuItem
        '
        Version4254MenuOptionBatchPDCPaymentToolStripMenuItem.Name = "Version4254MenuOptionBatchPDCPaymentToolStripMenuItem"
        Version4254MenuOptionBatchPDCPaymentToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4254MenuOptionBatchPDCPaymentToolStripMenuItem.Text = "Version 4.2.5.4 - Menu Option - Batch PDC Payment"
        '
        'ToolStripSeparator56
        '
        ToolStripSeparator56.Name = "ToolStripSeparator56"
        ToolStripSeparator56.Size = New System.Drawing.Size(344, 6)
        '
        'Version4248ImportForBillingToolStripMenuItem
        '
        Version4248ImportForBillingToolStripMenuItem.Name = "Version4248ImportForBillingToolStripMenuItem"
        Version4248ImportForBillingToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4248ImportForBillingToolStripMenuItem.Text = "Version 4.2.4.8 - Import for Billing"
        '
        'Version4246SavingsInterest3ToolStripMenuItem
        '
        Version4246SavingsInterest3ToolStripMenuItem.Name = "Version4246SavingsInterest3ToolStripMenuItem"
        Version4246SavingsInterest3ToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4246SavingsInterest3ToolStripMenuItem.Text = "Version 4.2.4.6 - Savings Interest - 3"
        '
        'Version4244InterestDiminishingToolStripMenuItem
        '
        Version4244InterestDiminishingToolStripMenuItem.Name = "Version4244InterestDiminishingToolStripMenuItem"
        Version4244InterestDiminishingToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4244InterestDiminishingToolStripMenuItem.Text = "Version 4.2.4.4 - Interest Diminishing"
        '
        'Version4243SubscribedCapitalToolStripMenuItem
        '
        Version4243SubscribedCapitalToolStripMenuItem.Name = "Version4243SubscribedCapitalToolStripMenuItem"
        Version4243SubscribedCapitalToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4243SubscribedCapitalToolStripMenuItem.Text = "Version 4.2.4.3 - Subscribed Capital"
        '
        'Version4241MenuOptionCollection3ToolStripMenuItem
        '
        Version4241MenuOptionCollection3ToolStripMenuItem.Name = "Version4241MenuOptionCollection3ToolStripMenuItem"
        Version4241MenuOptionCollection3ToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4241MenuOptionCollection3ToolStripMenuItem.Text = "Version 4.2.4.1 - Menu Option Collection 3"
        '
        'ToolStripSeparator57
        '
        ToolStripSeparator57.Name = "ToolStripSeparator57"
        ToolStripSeparator57.Size = New System.Drawing.Size(344, 6)
        '
        'Version4239InitialSetupModeToolStripMenuItem
        '
        Version4239InitialSetupModeToolStripMenuItem.Name = "Version4239InitialSetupModeToolStripMenuItem"
        Version4239InitialSetupModeToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4239InitialSetupModeToolStripMenuItem.Text = "Version 4.2.3.9 - Initial Setup Mode"
        '
        'Version4234PDCAddServiceFeeToolStripMenuItem
        '
        Version4234PDCAddServiceFeeToolStripMenuItem.Name = "Version4234PDCAddServiceFeeToolStripMenuItem"
        Version4234PDCAddServiceFeeToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4234PDCAddServiceFeeToolStripMenuItem.Text = "Version 4.2.3.4 - PDC add service fee"
        '
        'Version4230NewDocZALVATIAToolStripMenuItem
        '
        Version4230NewDocZALVATIAToolStripMenuItem.Name = "Version4230NewDocZALVATIAToolStripMenuItem"
        Version4230NewDocZALVATIAToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4230NewDocZALVATIAToolStripMenuItem.Text = "Version 4.2.3.0 - New Doc ZALVATIA"
        '
        'ToolStripSeparator58
        '
        ToolStripSeparator58.Name = "ToolStripSeparator58"
        ToolStripSeparator58.Size = New System.Drawing.Size(344, 6)
        '
        'Version4228LoanMigrationGroupToolStripMenuItem
        '
        Version4228LoanMigrationGroupToolStripMenuItem.Name = "Version4228LoanMigrationGroupToolStripMenuItem"
        Version4228LoanMigrationGroupToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4228LoanMigrationGroupToolStripMenuItem.Text = "Version 4.2.2.8 - Loan Migration Group"
        '
        'Version4224MenuOptionCollection2ToolStripMenuItem
        '
        Version4224MenuOptionCollection2ToolStripMenuItem.Name = "Version4224MenuOptionCollection2ToolStripMenuItem"
        Version4224MenuOptionCollection2ToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4224MenuOptionCollection2ToolStripMenuItem.Text = "Version 4.2.2.4 - Menu Option Collection 2"
        '
        'ToolStripSeparator59
        '
        ToolStripSeparator59.Name = "ToolStripSeparator59"
        ToolStripSeparator59.Size = New System.Drawing.Size(344, 6)
        '
        'Version4203MenuOptionToolStripMenuItem
        '
        Version4203MenuOptionToolStripMenuItem.Name = "Version4203MenuOptionToolStripMenuItem"
        Version4203MenuOptionToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4203MenuOptionToolStripMenuItem.Text = "Version 4.2.1.3 - Menu Options"
        '
        'Version4211PDCToolStripMenuItem
        '
        Version4211PDCToolStripMenuItem.Name = "Version4211PDCToolStripMenuItem"
        Version4211PDCToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4211PDCToolStripMenuItem.Text = "Version 4.2.1.2 - PDC"
        '
        'ToolStripSeparator51
        '
        ToolStripSeparator51.Name = "ToolStripSeparator51"
        ToolStripSeparator51.Size = New System.Drawing.Size(344, 6)
        '
        'Version4204ServiceAmountSetupToolStripMenuItem
        '
        Version4204ServiceAmountSetupToolStripMenuItem.Name = "Version4204ServiceAmountSetupToolStripMenuItem"
        Version4204ServiceAmountSetupToolStripMenuItem.Size = New System.Drawing.Size(347, 22)
        Version4204ServiceAmountSetupToolStripMenuItem.Text = "Version 4.2.0.4 - Service Amount Setup"
        '
        'ToolStripSeparator50
        '
        ToolStripSeparator50.Name = "ToolStripSeparator50"
        ToolStripSeparator50.Size = New System.Drawing.Size(196, 6)
        '
        'DatabaseUpdate4ToolStripMenuItem
        '
        DatabaseUpdate4ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Version4197LoanVoucherStoredProcedureToolStripMenuItem, Version4196LoanAmortizationToolStripMenuItem, Version4194LoanServiceFeeAddOnToolStripMenuItem, ToolStripSeparator49, Version4187EventsToolStripMenuItem, ToolStripSeparator30, Version4186SubAccountStoredProcToolStripMenuItem, Version4186ReportColumnInterfaceToolStripMenuItem, ToolStripSeparator44, Version4176DamayanMemberToolStripMenuItem, ToolStripSeparator36, Version4169DividendStoredToolStripMenuItem, Version4168DividendExtraFieldToolStripMenuItem, Version4160ClientMigrationNameAdjustToolStripMenuItem, Version4160LoanChargesDaysToolStripMenuItem, Version4159AdjustedAmortToolStripMenuItem, ToolStripSeparator34, Version4156PrintingSetupMarginDesignToolStripMenuItem, Version4155SavingsTimeTagOnGLToolStripMenuItem, ToolStripSeparator31, Version4153WithdrawalShareOnGLToolStripMenuItem, Version4153TermsTypeLoanChargesToolStripMenuItem, ToolStripSeparator48})
        DatabaseUpdate4ToolStripMenuItem.Name = "DatabaseUpdate4ToolStripMenuItem"
        DatabaseUpdate4ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        DatabaseUpdate4ToolStripMenuItem.Text = "Database Update 4.1"
        '
        'Version4197LoanVoucherStoredProcedureToolStripMenuItem
        '
        Version4197LoanVoucherStoredProcedureToolStripMenuItem.Name = "Version4197LoanVoucherStoredProcedureToolStripMenuItem"
        Version4197LoanVoucherStoredProcedureToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4197LoanVoucherStoredProcedureToolStripMenuItem.Text = "Version 4.1.9.7 - Loan Voucher Stored Procedure"
        '
        'Version4196LoanAmortizationToolStripMenuItem
        '
        Version4196LoanAmortizationToolStripMenuItem.Name = "Version4196LoanAmortizationToolStripMenuItem"
        Version4196LoanAmortizationToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4196LoanAmortizationToolStripMenuItem.Text = "Version 4.1.9.6 - Loan Amortization "
        '
        'Version4194LoanServiceFeeAddOnToolStripMenuItem
        '
        Version4194LoanServiceFeeAddOnToolStripMenuItem.Name = "Version4194LoanServiceFeeAddOnToolStripMenuItem"
        Version4194LoanServiceFeeAddOnToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4194LoanServiceFeeAddOnToolStripMenuItem.Text = "Version 4.1.9.4 - Loan Service Fee Add-On"
        '
        'ToolStripSeparator49
        '
        ToolStripSeparator49.Name = "ToolStripSeparator49"
        ToolStripSeparator49.Size = New System.Drawing.Size(322, 6)
        '
        'Version4187EventsToolStripMenuItem
        '
        Version4187EventsToolStripMenuItem.Name = "Version4187EventsToolStripMenuItem"
        Version4187EventsToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4187EventsToolStripMenuItem.Text = "Version 4.1.8.7 - Events"
        '
        'ToolStripSeparator30
        '
        ToolStripSeparator30.Name = "ToolStripSeparator30"
        ToolStripSeparator30.Size = New System.Drawing.Size(322, 6)
        '
        'Version4186SubAccountStoredProcToolStripMenuItem
        '
        Version4186SubAccountStoredProcToolStripMenuItem.Name = "Version4186SubAccountStoredProcToolStripMenuItem"
        Version4186SubAccountStoredProcToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4186SubAccountStoredProcToolStripMenuItem.Text = "Version 4.1.8.6 - Sub-Account Stored Proc"
        '
        'Version4186ReportColumnInterfaceToolStripMenuItem
        '
        Version4186ReportColumnInterfaceToolStripMenuItem.Name = "Version4186ReportColumnInterfaceToolStripMenuItem"
        Version4186ReportColumnInterfaceToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4186ReportColumnInterfaceToolStripMenuItem.Text = "Version 4.1.8.6 - Report Column Interface"
        '
        'ToolStripSeparator44
        '
        ToolStripSeparator44.Name = "ToolStripSeparator44"
        ToolStripSeparator44.Size = New System.Drawing.Size(322, 6)
        '
        'Version4176DamayanMemberToolStripMenuItem
        '
        Version4176DamayanMemberToolStripMenuItem.Name = "Version4176DamayanMemberToolStripMenuItem"
        Version4176DamayanMemberToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4176DamayanMemberToolStripMenuItem.Text = "Version 4.1.7.6 - Damayan Member"
        '
        'ToolStripSeparator36
        '
        ToolStripSeparator36.Name = "ToolStripSeparator36"
        ToolStripSeparator36.Size = New System.Drawing.Size(322, 6)
        '
        'Version4169DividendStoredToolStripMenuItem
        '
        Version4169DividendStoredToolStripMenuItem.Name = "Version4169DividendStoredToolStripMenuItem"
        Version4169DividendStoredToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4169DividendStoredToolStripMenuItem.Text = "Version 4.1.6.9 - Dividend Stored"
        '
        'Version4168DividendExtraFieldToolStripMenuItem
        '
        Version4168DividendExtraFieldToolStripMenuItem.Name = "Version4168DividendExtraFieldToolStripMenuItem"
        Version4168DividendExtraFieldToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4168DividendExtraFieldToolStripMenuItem.Text = "Version 4.1.6.8 - Dividend - extra field"
        '
        'Version4160ClientMigrationNameAdjustToolStripMenuItem
        '
        Version4160ClientMigrationNameAdjustToolStripMenuItem.Name = "Version4160ClientMigrationNameAdjustToolStripMenuItem"
        Version4160ClientMigrationNameAdjustToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4160ClientMigrationNameAdjustToolStripMenuItem.Text = "Version 4.1.6.0 - Client Migration Name adjust"
        '
        'Version4160LoanChargesDaysToolStripMenuItem
        '
        Version4160LoanChargesDaysToolStripMenuItem.Name = "Version4160LoanChargesDaysToolStripMenuItem"
        Version4160LoanChargesDaysToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4160LoanChargesDaysToolStripMenuItem.Text = "Version 4.1.6.0 - Loan Charges -Days"
        '
        'Version4159AdjustedAmortToolStripMenuItem
        '
        Version4159AdjustedAmortToolStripMenuItem.Name = "Version4159AdjustedAmortToolStripMenuItem"
        Version4159AdjustedAmortToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4159AdjustedAmortToolStripMenuItem.Text = "Version 4.1.5.9 - Adjusted Amort"
        '
        'ToolStripSeparator34
        '
        ToolStripSeparator34.Name = "ToolStripSeparator34"
        ToolStripSeparator34.Size = New System.Drawing.Size(322, 6)
        '
        'Version4156PrintingSetupMarginDesignToolStripMenuItem
        '
        Version4156PrintingSetupMarginDesignToolStripMenuItem.Name = "Version4156PrintingSetupMarginDesignToolStripMenuItem"
        Version4156PrintingSetupMarginDesignToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4156PrintingSetupMarginDesignToolStripMenuItem.Text = "Version 4.1.5.6 - Printing Setup -Margin/Design"
        '
        'Version4155SavingsTimeTagOnGLToolStripMenuItem
        '
        Version4155SavingsTimeTagOnGLToolStripMenuItem.Name = "Version4155SavingsTimeTagOnGLToolStripMenuItem"
        Version4155SavingsTimeTagOnGLToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4155SavingsTimeTagOnGLToolStripMenuItem.Text = "Version 4.1.5.5 - Savings-Time Tag on GL"
        '
        'ToolStripSeparator31
        '
        ToolStripSeparator31.Name = "ToolStripSeparator31"
        ToolStripSeparator31.Size = New System.Drawing.Size(322, 6)
        '
        'Version4153WithdrawalShareOnGLToolStripMenuItem
        '
        Version4153WithdrawalShareOnGLToolStripMenuItem.Name = "Version4153WithdrawalShareOnGLToolStripMenuItem"
        Version4153WithdrawalShareOnGLToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4153WithdrawalShareOnGLToolStripMenuItem.Text = "Version 4.1.5.3 - Withdrawal Share Tag on GL"
        '
        'Version4153TermsTypeLoanChargesToolStripMenuItem
        '
        Version4153TermsTypeLoanChargesToolStripMenuItem.Name = "Version4153TermsTypeLoanChargesToolStripMenuItem"
        Version4153TermsTypeLoanChargesToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        Version4153TermsTypeLoanChargesToolStripMenuItem.Text = "Version 4.1.5.3 - Terms Type - Loan Charges"
        '
        'ToolStripSeparator48
        '
        ToolStripSeparator48.Name = "ToolStripSeparator48"
        ToolStripSeparator48.Size = New System.Drawing.Size(322, 6)
        '
        'UtilityToolStripMenuItem
        '
        UtilityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {UpdateMembersToolStripMenuItem, EditReportToolStripMenuItem, Report1ToolStripMenuItem})
        UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        UtilityToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        UtilityToolStripMenuItem.Text = "Utility"
        UtilityToolStripMenuItem.Visible = False
        '
        'UpdateMembersToolStripMenuItem
        '
        UpdateMembersToolStripMenuItem.Name = "UpdateMembersToolStripMenuItem"
        UpdateMembersToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        UpdateMembersToolStripMenuItem.Text = "Update Members"
        '
        'EditReportToolStripMenuItem
        '
        EditReportToolStripMenuItem.Name = "EditReportToolStripMenuItem"
        EditReportToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        EditReportToolStripMenuItem.Text = "Edit Report"
        '
        'Report1ToolStripMenuItem
        '
        Report1ToolStripMenuItem.Name = "Report1ToolStripMenuItem"
        Report1ToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Report1ToolStripMenuItem.Text = "Report 1"
        '
        'DatabaseUpdate5000ToolStripMenuItem
        '
        DatabaseUpdate5000ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Version5000ModifiedUsersTableToolStripMenuItem, Version5000AddUserEmailToolStripMenuItem, Version5000ClientPasswordModifiedToolStripMenuItem})
        DatabaseUpdate5000ToolStripMenuItem.Name = "DatabaseUpdate5000ToolStripMenuItem"
        DatabaseUpdate5000ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        DatabaseUpdate5000ToolStripMenuItem.Text = "Database Update 5.0.0.0"
        '
        'Version5000ModifiedUsersTableToolStripMenuItem
        '
        Version5000ModifiedUsersTableToolStripMenuItem.Name = "Version5000ModifiedUsersTableToolStripMenuItem"
        Version5000ModifiedUsersTableToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Version5000ModifiedUsersTableToolStripMenuItem.Text = "Version 5.0.0.0 - Modified Users table"
        '
        'Version5000AddUserEmailToolStripMenuItem
        '
        Version5000AddUserEmailToolStripMenuItem.Name = "Version5000AddUserEmailToolStripMenuItem"
        Version5000AddUserEmailToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Version5000AddUserEmailToolStripMenuItem.Text = "Version 5.0.0.0 - Add User Email"
        '
        'Version5000ClientPasswordModifiedToolStripMenuItem
        '
        Version5000ClientPasswordModifiedToolStripMenuItem.Name = "Version5000ClientPasswordModifiedToolStripMenuItem"
        Version5000ClientPasswordModifiedToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Version5000ClientPasswordModifiedToolStripMenuItem.Text = "Version 5.0.0.0 - Client Password Modified"
        '
        'ComputationToolStripMenuItem
        '
        ComputationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {SavingsInterestToolStripMenuItem, SavingsInterest2ToolStripMenuItem, SavingsInterest3ToolStripMenuItem, SavingsInterestAccruedToolStripMenuItem, ToolStripSeparator70, SavingsInterestTransferToolStripMenuItem, ToolStripSeparator37, DividendToolStripMenuItem, ToolStripSeparator38, DamayanDistributionToolStripMenuItem, ToolStripMenuAdjustmentGenerator, AdjustmentGeneratorToolStripMenuItem, AdjustmentGeneratorHomeownerToolStripMenuItem})
        ComputationToolStripMenuItem.Name = "ComputationToolStripMenuItem"
        ComputationToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        ComputationToolStripMenuItem.Text = "Computation"
        '
        'SavingsInterestToolStripMenuItem
        '
        SavingsInterestToolStripMenuItem.Name = "SavingsInterestToolStripMenuItem"
        SavingsInterestToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        SavingsInterestToolStripMenuItem.Text = "Savings Interest"
        '
        'SavingsInterest2ToolStripMenuItem
        '
        SavingsInterest2ToolStripMenuItem.Name = "SavingsInterest2ToolStripMenuItem"
        SavingsInterest2ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        SavingsInterest2ToolStripMenuItem.Text = "Savings Interest - 2"
        SavingsInterest2ToolStripMenuItem.Visible = False
        '
        'SavingsInterest3ToolStripMenuItem
        '
        SavingsInterest3ToolStripMenuItem.Name = "SavingsInterest3ToolStripMenuItem"
        SavingsInterest3ToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        SavingsInterest3ToolStripMenuItem.Text = "Savings Interest - 3"
        '
        'SavingsInterestAccruedToolStripMenuItem
        '
        SavingsInterestAccruedToolStripMenuItem.Name = "SavingsInterestAccruedToolStripMenuItem"
        SavingsInterestAccruedToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        SavingsInterestAccruedToolStripMenuItem.Text = "Savings Interest Accrued"
        SavingsInterestAccruedToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator70
        '
        ToolStripSeparator70.Name = "ToolStripSeparator70"
        ToolStripSeparator70.Size = New System.Drawing.Size(236, 6)
        '
        'SavingsInterestTransferToolStripMenuItem
        '
        SavingsInterestTransferToolStripMenuItem.Name = "SavingsInterestTransferToolStripMenuItem"
        SavingsInterestTransferToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        SavingsInterestTransferToolStripMenuItem.Text = "Savings Interest - Transfer"
        '
        'ToolStripSeparator37
        '
        ToolStripSeparator37.Name = "ToolStripSeparator37"
        ToolStripSeparator37.Size = New System.Drawing.Size(236, 6)
        '
        'DividendToolStripMenuItem
        '
        DividendToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {DividendComputationToolStripMenuItem, PatronageRefundComputationToolStripMenuItem, PatronageRefundComputationNoReferenceToolStripMenuItem, ToolStripSeparator41, DitributeDividendPatrefToolStripMenuItem, DistributeDividendPatref2ToolStripMenuItem})
        DividendToolStripMenuItem.Name = "DividendToolStripMenuItem"
        DividendToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        DividendToolStripMenuItem.Text = "Dividend/Patronage"
        '
        'DividendComputationToolStripMenuItem
        '
        DividendComputationToolStripMenuItem.Name = "DividendComputationToolStripMenuItem"
        DividendComputationToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        DividendComputationToolStripMenuItem.Text = "Dividend Computation"
        '
        'PatronageRefundComputationToolStripMenuItem
        '
        PatronageRefundComputationToolStripMenuItem.Name = "PatronageRefundComputationToolStripMenuItem"
        PatronageRefundComputationToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        PatronageRefundComputationToolStripMenuItem.Text = "Patronage Refund Computation"
        '
        'PatronageRefundComputationNoReferenceToolStripMenuItem
        '
        PatronageRefundComputationNoReferenceToolStripMenuItem.Name = "PatronageRefundComputationNoReferenceToolStripMenuItem"
        PatronageRefundComputationNoReferenceToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        PatronageRefundComputationNoReferenceToolStripMenuItem.Text = "Patronage Refund Computation - No Reference"
        '
        'ToolStripSeparator41
        '
        ToolStripSeparator41.Name = "ToolStripSeparator41"
        ToolStripSeparator41.Size = New System.Drawing.Size(322, 6)
        '
        'DitributeDividendPatrefToolStripMenuItem
        '
        DitributeDividendPatrefToolStripMenuItem.Name = "DitributeDividendPatrefToolStripMenuItem"
        DitributeDividendPatrefToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        DitributeDividendPatrefToolStripMenuItem.Text = "Distribute Dividend/Patref"
        '
        'DistributeDividendPatref2ToolStripMenuItem
        '
        DistributeDividendPatref2ToolStripMenuItem.Name = "DistributeDividendPatref2ToolStripMenuItem"
        DistributeDividendPatref2ToolStripMenuItem.Size = New System.Drawing.Size(325, 22)
        DistributeDividendPatref2ToolStripMenuItem.Text = "Distribute Dividend/Patref 2"
        '
        'ToolStripSeparator38
        '
        ToolStripSeparator38.Name = "ToolStripSeparator38"
        ToolStripSeparator38.Size = New System.Drawing.Size(236, 6)
        '
        'DamayanDistributionToolStripMenuItem
        '
        DamayanDistributionToolStripMenuItem.Name = "DamayanDistributionToolStripMenuItem"
        DamayanDistributionToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        DamayanDistributionToolStripMenuItem.Text = "Damayan Computation"
        '
        'ToolStripMenuAdjustmentGenerator
        '
        ToolStripMenuAdjustmentGenerator.Name = "ToolStripMenuAdjustmentGenerator"
        ToolStripMenuAdjustmentGenerator.Size = New System.Drawing.Size(239, 22)
        ToolStripMenuAdjustmentGenerator.Text = "Adjustment Generator"
        '
        'AdjustmentGeneratorToolStripMenuItem
        '
        AdjustmentGeneratorToolStripMenuItem.Name = "AdjustmentGeneratorToolStripMenuItem"
        AdjustmentGeneratorToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        AdjustmentGeneratorToolStripMenuItem.Text = "Adjustment Generator 2"
        '
        'AdjustmentGeneratorHomeownerToolStripMenuItem
        '
        AdjustmentGeneratorHomeownerToolStripMenuItem.Name = "AdjustmentGeneratorHomeownerToolStripMenuItem"
        AdjustmentGeneratorHomeownerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        AdjustmentGeneratorHomeownerToolStripMenuItem.Text = "Billing Generator - Homeowner"
        '
        'EventsToolsStripMenu
        '
        EventsToolsStripMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {EventsRecordToolStripMenuItem, PrecinctToolStripMenuItem, AttendanceToolStripMenuItem, AttendancePerPrecinctToolStripMenuItem, ToolStripSeparator45, CandidatePositionToolStripMenuItem, ElectionToolStripMenuItem, ElectionBallotToolStripMenuItem, ToolStripSeparator46, ElectionWinnersToolStripMenuItem, ToolStripSeparator47})
        EventsToolsStripMenu.Name = "EventsToolsStripMenu"
        EventsToolsStripMenu.Size = New System.Drawing.Size(53, 20)
        EventsToolsStripMenu.Text = "Events"
        '
        'EventsRecordToolStripMenuItem
        '
        EventsRecordToolStripMenuItem.Name = "EventsRecordToolStripMenuItem"
        EventsRecordToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        EventsRecordToolStripMenuItem.Text = "Events Record"
        '
        'PrecinctToolStripMenuItem
        '
        PrecinctToolStripMenuItem.Name = "PrecinctToolStripMenuItem"
        PrecinctToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        PrecinctToolStripMenuItem.Text = "Precinct"
        '
        'AttendanceToolStripMenuItem
        '
        AttendanceToolStripMenuItem.Name = "AttendanceToolStripMenuItem"
        AttendanceToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        AttendanceToolStripMenuItem.Text = "Attendance"
        '
        'AttendancePerPrecinctToolStripMenuItem
        '
        AttendancePerPrecinctToolStripMenuItem.Name = "AttendancePerPrecinctToolStripMenuItem"
        AttendancePerPrecinctToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        AttendancePerPrecinctToolStripMenuItem.Text = "Attendance per Precinct "
        '
        'ToolStripSeparator45
        '
        ToolStripSeparator45.Name = "ToolStripSeparator45"
        ToolStripSeparator45.Size = New System.Drawing.Size(201, 6)
        '
        'CandidatePositionToolStripMenuItem
        '
        CandidatePositionToolStripMenuItem.Name = "CandidatePositionToolStripMenuItem"
        CandidatePositionToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        CandidatePositionToolStripMenuItem.Text = "Candidate Position"
        '
        'ElectionToolStripMenuItem
        '
        ElectionToolStripMenuItem.Name = "ElectionToolStripMenuItem"
        ElectionToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        ElectionToolStripMenuItem.Text = "Election - Candidates"
        '
        'ElectionBallotToolStripMenuItem
        '
        ElectionBallotToolStripMenuItem.Name = "ElectionBallotToolStripMenuItem"
        ElectionBallotToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        ElectionBallotToolStripMenuItem.Text = "Election - Ballot"
        '
        'ToolStripSeparator46
        '
        ToolStripSeparator46.Name = "ToolStripSeparator46"
        ToolStripSeparator46.Size = New System.Drawing.Size(201, 6)
        '
        'ElectionWinnersToolStripMenuItem
        '
        ElectionWinnersToolStripMenuItem.Name = "ElectionWinnersToolStripMenuItem"
        ElectionWinnersToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        ElectionWinnersToolStripMenuItem.Text = "Election - Winners"
        '
        'ToolStripSeparator47
        '
        ToolStripSeparator47.Name = "ToolStripSeparator47"
        ToolStripSeparator47.Size = New System.Drawing.Size(201, 6)
        '
        'RegistrationToolStripMenuItem
        '
        RegistrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ComputerRegistrationToolStripMenuItem1, CustomerRegistrationToolStripMenuItem1})
        RegistrationToolStripMenuItem.Name = "RegistrationToolStripMenuItem"
        RegistrationToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        RegistrationToolStripMenuItem.Text = "Re&gistration"
        '
        'ComputerRegistrationToolStripMenuItem1
        '
        ComputerRegistrationToolStripMenuItem1.Name = "ComputerRegistrationToolStripMenuItem1"
        ComputerRegistrationToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        ComputerRegistrationToolStripMenuItem1.Text = "Computer Registration"
        '
        'CustomerRegistrationToolStripMenuItem1
        '
        CustomerRegistrationToolStripMenuItem1.Name = "CustomerRegistrationToolStripMenuItem1"
        CustomerRegistrationToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        CustomerRegistrationToolStripMenuItem1.Text = "Customer Registration"
        CustomerRegistrationToolStripMenuItem1.Visible = False
        '
        'WindowsMenu
        '
        WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CascadeToolStripMenuItem, TileVerticalToolStripMenuItem, TileHorizontalToolStripMenuItem, CloseAllToolStripMenuItem, ArrangeIconsToolStripMenuItem})
        WindowsMenu.Name = "WindowsMenu"
        WindowsMenu.Size = New System.Drawing.Size(68, 20)
        WindowsMenu.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        CascadeToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        CloseAllToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'HelpMenu
        '
        HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {AboutToolStripMenuItem, ToolStripMenuItem3, CheckForLatestUpdatesToolStripMenuItem, DownloadLatestVersionToolStripMenuItem, CitrusGuideToolStripMenuItem, ChangeLogToolStripMenuItem, DirectPrintingToolStripMenuItem})
        HelpMenu.Name = "HelpMenu"
        HelpMenu.Size = New System.Drawing.Size(44, 20)
        HelpMenu.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        AboutToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        AboutToolStripMenuItem.Text = "&About ..."
        '
        'ToolStripMenuItem3
        '
        ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        ToolStripMenuItem3.Size = New System.Drawing.Size(205, 22)
        ToolStripMenuItem3.Text = "Go to Solmelin Site"
        '
        'CheckForLatestUpdatesToolStripMenuItem
        '
        CheckForLatestUpdatesToolStripMenuItem.Name = "CheckForLatestUpdatesToolStripMenuItem"
        CheckForLatestUpdatesToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        CheckForLatestUpdatesToolStripMenuItem.Text = "Check for Latest Updates"
        CheckForLatestUpdatesToolStripMenuItem.Visible = False
        '
        'DownloadLatestVersionToolStripMenuItem
        '
        DownloadLatestVersionToolStripMenuItem.Name = "DownloadLatestVersionToolStripMenuItem"
        DownloadLatestVersionToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        DownloadLatestVersionToolStripMenuItem.Text = "Download Latest Version"
        DownloadLatestVersionToolStripMenuItem.Visible = False
        '
        'CitrusGuideToolStripMenuItem
        '
        CitrusGuideToolStripMenuItem.Name = "CitrusGuideToolStripMenuItem"
        CitrusGuideToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        CitrusGuideToolStripMenuItem.Text = "Reference Guide"
        '
        'ChangeLogToolStripMenuItem
        '
        ChangeLogToolStripMenuItem.Name = "ChangeLogToolStripMenuItem"
        ChangeLogToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        ChangeLogToolStripMenuItem.Text = "Version 4.3 Change Log"
        ChangeLogToolStripMenuItem.Visible = False
        '
        'DirectPrintingToolStripMenuItem
        '
        DirectPrintingToolStripMenuItem.Name = "DirectPrintingToolStripMenuItem"
        DirectPrintingToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        DirectPrintingToolStripMenuItem.Text = "Direct Printing"
        DirectPrintingToolStripMenuItem.Visible = False
        '
        'StatusStrip
        '
        StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {StatusServer, PortNumber, StatusCompany, StatusProject, StatusUserName, StatusValidDate, StatusUserNumber, StatusPlan, StatusInitial})
        StatusStrip.Location = New System.Drawing.Point(0, 729)
        StatusStrip.Name = "StatusStrip"
        StatusStrip.Size = New System.Drawing.Size(1284, 32)
        StatusStrip.TabIndex = 7
        StatusStrip.Text = "StatusStrip"
        '
        'StatusServer
        '
        StatusServer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusServer.Name = "StatusServer"
        StatusServer.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusServer.Size = New System.Drawing.Size(63, 27)
        StatusServer.Text = "Server"
        '
        'PortNumber
        '
        PortNumber.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        PortNumber.Name = "PortNumber"
        PortNumber.Size = New System.Drawing.Size(33, 27)
        PortNumber.Text = "Port"
        '
        'StatusCompany
        '
        StatusCompany.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusCompany.Name = "StatusCompany"
        StatusCompany.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusCompany.Size = New System.Drawing.Size(83, 27)
        StatusCompany.Text = "Company"
        '
        'StatusProject
        '
        StatusProject.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusProject.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        StatusProject.ForeColor = System.Drawing.Color.Crimson
        StatusProject.Name = "StatusProject"
        StatusProject.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusProject.Size = New System.Drawing.Size(71, 27)
        StatusProject.Text = "Project"
        '
        'StatusUserName
        '
        StatusUserName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusUserName.Name = "StatusUserName"
        StatusUserName.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusUserName.Size = New System.Drawing.Size(89, 27)
        StatusUserName.Text = "User Name"
        '
        'StatusValidDate
        '
        StatusValidDate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusValidDate.Name = "StatusValidDate"
        StatusValidDate.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusValidDate.Size = New System.Drawing.Size(83, 27)
        StatusValidDate.Text = "Valid Date"
        '
        'StatusUserNumber
        '
        StatusUserNumber.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusUserNumber.Name = "StatusUserNumber"
        StatusUserNumber.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusUserNumber.Size = New System.Drawing.Size(101, 27)
        StatusUserNumber.Text = "User Number"
        '
        'StatusPlan
        '
        StatusPlan.AutoSize = False
        StatusPlan.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusPlan.Name = "StatusPlan"
        StatusPlan.Size = New System.Drawing.Size(100, 27)
        StatusPlan.Text = "Plan"
        '
        'StatusInitial
        '
        StatusInitial.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        StatusInitial.Name = "StatusInitial"
        StatusInitial.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        StatusInitial.Size = New System.Drawing.Size(95, 27)
        StatusInitial.Text = "Initial Status"
        '
        'WithdrawalHoldOut2ToolStripMenuItem
        '
        WithdrawalHoldOut2ToolStripMenuItem.Name = "WithdrawalHoldOut2ToolStripMenuItem"
        WithdrawalHoldOut2ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        WithdrawalHoldOut2ToolStripMenuItem.Text = "Withdrawal - Hold-Out 2"
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.citrus_accounting_4_8_2020_dec_05_w500
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1284, 761)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelleBex 4.0"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
