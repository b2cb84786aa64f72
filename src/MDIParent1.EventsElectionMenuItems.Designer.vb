Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Version4186ReportColumnInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4186SubAccountStoredProcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EventsToolsStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventsRecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ElectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElectionBallotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4187EventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ElectionWinnersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CandidatePositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendancePerPrecinctToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrecinctToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavingsInterestAccruedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4194LoanServiceFeeAddOnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4196LoanAmortizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4197LoanVoucherStoredProcedureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateMembersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseUpdate42ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4203MenuOptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Version4204ServiceAmountSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DitributeDividendPatrefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4211PDCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Report1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomPrintingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DistributeDividendPatref2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4224MenuOptionCollection2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountBalancePerTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4228LoanMigrationGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Version4230NewDocZALVATIAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
