' Opens the report screens inside MDIParent1, keeping one window per caption.
' BringReportChildToFront scans the open children for an exact Text match and returns True when it
' brought one forward, and the handler then exits. Otherwise the handler builds the report form,
' sets ReportMode, ReportCaption and sometimes JournalDocTypes, then parents and shows it. Many
' items share a form class and differ only in those values, so items with different captions can
' each keep their own window of the same class, while items with the same caption share one. Daily
' Loan Report and the two detailed general ledgers also pass a license check before a new window
' is made.
Partial Public Class MDIParent1

    ' Menu Report > daily reports, journals, general ledger, audit trail, BIR requirements,
    ' financial statements and trial balances: each item brings an open child with its caption to
    ' the front, else opens its report screen with the variant (ReportMode) and caption it names.

    Private Function BringReportChildToFront(ByVal caption As String) As Boolean
        ' Scans the open MDI children in order and stops at the first whose Text equals the
        ' caption exactly; that child is brought forward, and True tells the caller to make
        ' nothing new.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = caption Then

                ChildForm.BringToFront()
                Return True

            End If
        Next
        ' False when no child matches, including when no children are open at all; the caller then
        ' builds a new report form.
        Return False
    End Function

    Private Sub PCFSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PCFSummaryToolStripMenuItem.Click
        ' The PCF summary screen gets no ReportMode or ReportCaption, so it runs with whatever the
        ' form sets for itself, and the lookup relies on that form showing "PCF Summary".
        If BringReportChildToFront("PCF Summary") Then Exit Sub

        ' Created only after BringReportChildToFront found nothing, so a second click never builds
        ' a form only to discard it.
        Dim fm As New frmReportPCFSummary
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ColumnInterfaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnInterfaceToolStripMenuItem.Click
        If BringReportChildToFront("Report Column Interface") Then Exit Sub

        Dim fm As New frmReportColumnInterface
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub DailyCashPositionToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DailyCashPositionToolStripMenuItem1.Click
        If BringReportChildToFront("Daily Cash Position") Then Exit Sub

        Dim fm As New frmReportDailyCashPosition
        ' An empty ReportMode is passed explicitly; all the properties are set before Show, so
        ' they are in place when the form's Load event runs on that first Show.
        fm.ReportMode = ""
        fm.ReportCaption = "Daily Cash Position"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub DailySavingsDepositToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DailySavingsDepositToolStripMenuItem.Click
        If BringReportChildToFront("Daily Savings Deposit") Then Exit Sub

        ' Daily Savings Deposit reuses the cash receipt journal form in its "Savings Deposit"
        ' mode; its caption differs from every cash receipt journal item, so it can be open beside
        ' them.
        Dim fm As New frmReportCashReceiptJournalMonthly
        fm.ReportMode = "Savings Deposit"
        fm.ReportCaption = "Daily Savings Deposit"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub DailyLoanReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DailyLoanReportToolStripMenuItem.Click
        If BringReportChildToFront("Daily Loan Report") Then Exit Sub
        ' The license check comes after the window search, so an open Daily Loan Report is brought
        ' forward without checking again, and when Licensed returns False nothing is opened.
        ' Licensed receives the report name, a key name string and
        ' Check_License_Key_DailyLoanReport as the check to run.
        If Not frmReportL_Licensekey.Licensed("Daily Loan Report", "licensekey_dailyloan", AddressOf Check_License_Key_DailyLoanReport) Then Exit Sub

        Dim fm As New frmReportDailyLoanReport
        fm.ReportMode = ""
        fm.ReportCaption = "Daily Loan Report"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJDailyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJDailyToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Receipt Journal - Daily") Then Exit Sub

        Dim fm As New frmReportCashReceiptJournalMonthly
        ' The cash receipt journal items here share frmReportCashReceiptJournalMonthly and differ
        ' in ReportMode: "Daily" here, then "Monthly Detailed", "Monthly Detailed 2" and "Per
        ' Document".
        fm.ReportMode = "Daily"
        fm.ReportCaption = "Report Cash Receipt Journal - Daily"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJMonthlyDetailedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJMonthlyDetailedToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Receipt Journal - Monthly Detailed") Then Exit Sub

        Dim fm As New frmReportCashReceiptJournalMonthly
        ' Monthly Detailed and Monthly Detailed 2 are separate ReportMode strings with separate
        ' captions, so both monthly layouts can be open together.
        fm.ReportMode = "Monthly Detailed"
        fm.ReportCaption = "Report Cash Receipt Journal - Monthly Detailed"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJMonthlyDetailed2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJMonthlyDetailed2ToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Receipt Journal - Monthly Detailed 2") Then Exit Sub

        Dim fm As New frmReportCashReceiptJournalMonthly
        ' Each variant has its own caption, so the daily, monthly and per document journals can
        ' each have a window open at the same time.
        fm.ReportMode = "Monthly Detailed 2"
        fm.ReportCaption = "Report Cash Receipt Journal - Monthly Detailed 2"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJPerDocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJPerDocumentToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Receipt Journal - Per Document") Then Exit Sub

        Dim fm As New frmReportCashReceiptJournalMonthly
        ' Per Document is the fourth mode of the cash receipt journal form reached from these
        ' items.
        fm.ReportMode = "Per Document"
        fm.ReportCaption = "Report Cash Receipt Journal - Per Document"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJCollectionSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJCollectionSummaryToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Receipt Journal - Summary All Collectors") Then Exit Sub

        Dim fm As New frmReportCRJPerCollectorDesign2
        ' A different form class from the other cash receipt items; only its "All Collectors" mode
        ' is set anywhere in these handlers.
        fm.ReportMode = "All Collectors"
        fm.ReportCaption = "Report Cash Receipt Journal - Summary All Collectors"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CDJDailyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDJDailyToolStripMenuItem.Click
        ' The one-day journal, with the amount columns set up under Column Interface.
        If BringReportChildToFront("Cash Disbursement Journal") Then Exit Sub

        ' The one-day disbursement journal is opened with no ReportMode or ReportCaption set,
        ' unlike the monthly disbursement items that follow.
        Dim fm As New frmReportCashDisbursementJournal
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CDJMonthly2PageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDJMonthly2PageToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Disbursement Journal - Monthly Detailed - One Page") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' frmReportDisbursementJournalMonthly2 serves the monthly and BIR disbursement, purchase,
        ' sales and general journal items; "Detailed" with no JournalDocTypes is the one-page
        ' layout.
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "Report Cash Disbursement Journal - Monthly Detailed - One Page"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CDJMonthlyDetailedTwoPageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDJMonthlyDetailedTwoPageToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Disbursement Journal - Monthly Detailed - Two Page") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' The two-page layout differs from the one-page item only in ReportMode and caption.
        fm.ReportMode = "Detailed Two Page"
        fm.ReportCaption = "Report Cash Disbursement Journal - Monthly Detailed - Two Page"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CDJMonthlyDetailedCheckSortToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDJMonthlyDetailedCheckSortToolStripMenuItem.Click
        If BringReportChildToFront("Report Cash Disbursement Journal - Monthly Detailed - Sort by Check") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' Sort by Check is a third ReportMode of the same form, and each of the three captions
        ' keeps its own window.
        fm.ReportMode = "Sort by Check"
        fm.ReportCaption = "Report Cash Disbursement Journal - Monthly Detailed - Sort by Check"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub IssuedCheckNumberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IssuedCheckNumberToolStripMenuItem.Click
        If BringReportChildToFront("Issued Check Number") Then Exit Sub

        Dim fm As New frmReportIssuedChecks
        fm.ReportMode = ""
        fm.ReportCaption = "Issued Check Number"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub PurchaseJournalToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PurchaseJournalToolStripMenuItem1.Click
        If BringReportChildToFront("Purchase Journal Book") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "Purchase Journal Book"
        ' The purchase journal book is the "Detailed" disbursement layout with JournalDocTypes set
        ' to a one-element array holding "PJ". Apart from the caption, that is its one difference
        ' from the one-page disbursement journal.
        fm.JournalDocTypes = New String() {"PJ"}
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub SalesJournalBookToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesJournalBookToolStripMenuItem.Click
        If BringReportChildToFront("Sales Journal Book") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "Sales Journal Book"
        ' Same as the purchase journal book, but with "SJ" as the only entry in JournalDocTypes.
        fm.JournalDocTypes = New String() {"SJ"}
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GJDailyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GJDailyToolStripMenuItem.Click
        If BringReportChildToFront("General Journal - Daily") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' The general journal items pass "JV" in JournalDocTypes; the daily one pairs it with the
        ' "Daily" mode and the monthly ones with "Detailed".
        fm.ReportMode = "Daily"
        fm.ReportCaption = "General Journal - Daily"
        fm.JournalDocTypes = New String() {"JV"}
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralJournalMonthlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralJournalMonthlyToolStripMenuItem.Click
        If BringReportChildToFront("General Journal - Monthly") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "General Journal - Monthly"
        fm.JournalDocTypes = New String() {"JV"}
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralJournalPerDocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralJournalPerDocumentToolStripMenuItem.Click
        If BringReportChildToFront("General Journal - Per Document") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' Per Document gets the same ReportMode and JournalDocTypes as General Journal - Monthly,
        ' so the two windows differ only in caption.
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "General Journal - Per Document"
        fm.JournalDocTypes = New String() {"JV"}
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ZALVATIADailyReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZALVATIADailyReportToolStripMenuItem.Click
        If BringReportChildToFront("DM/CM Daily Report") Then Exit Sub

        ' The DM/CM daily report form is opened with an empty ReportMode; its caption "DM/CM Daily
        ' Report" is what the search matches.
        Dim fm As New frmReportZALVATIADaily
        fm.ReportMode = ""
        fm.ReportCaption = "DM/CM Daily Report"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralLedgerDetailedAllAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralLedgerDetailedAllAccountToolStripMenuItem.Click
        If BringReportChildToFront("Report General Ledger - Detailed") Then Exit Sub
        ' This ledger check and the one on the BIR detailed ledger item pass the same name, key
        ' string and check delegate, so both detailed ledger items are gated by the same check.
        If Not frmReportL_Licensekey.Licensed("General Ledger-Detailed", "licensekey_gldetailed", AddressOf Check_License_Key_GLDetailed) Then Exit Sub

        Dim fm As New frmReportGeneralLedger
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "Report General Ledger - Detailed"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralLedgerPerTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralLedgerPerTransactionToolStripMenuItem.Click
        If BringReportChildToFront("Report General Ledger - Per Transaction") Then Exit Sub

        ' Per Transaction and Summarized Daily use the same ledger form without the license check
        ' that the detailed mode goes through.
        Dim fm As New frmReportGeneralLedger
        fm.ReportMode = "Per Transaction"
        fm.ReportCaption = "Report General Ledger - Per Transaction"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralLedgerMonthlySummarizedDailyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralLedgerMonthlySummarizedDailyToolStripMenuItem.Click
        If BringReportChildToFront("Report General Ledger - Monthly Summarized Daily") Then Exit Sub

        Dim fm As New frmReportGeneralLedger
        ' Summarized Daily is the third ledger mode reached here, alongside Detailed and Per
        ' Transaction.
        fm.ReportMode = "Summarized Daily"
        fm.ReportCaption = "Report General Ledger - Monthly Summarized Daily"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AuditTrailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AuditTrailToolStripMenuItem.Click
        If BringReportChildToFront("Audit Trail") Then Exit Sub

        ' The audit trail report is opened with an empty ReportMode under the plain "Audit Trail"
        ' caption, so the menu item reuses one window.
        Dim fm As New frmReportAuditTrail
        fm.ReportMode = ""
        fm.ReportCaption = "Audit Trail"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJMonthlyDetailedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CRJMonthlyDetailedToolStripMenuItem1.Click
        If BringReportChildToFront("Cash Collection Journal - Monthly Detailed (BIR)") Then Exit Sub

        Dim fm As New frmReportCashReceiptJournalMonthly
        ' The BIR cash collection journal is the cash receipt journal form in its "BIR Monthly
        ' Detailed" mode, under a caption separate from the other receipt journals.
        fm.ReportMode = "BIR Monthly Detailed"
        fm.ReportCaption = "Cash Collection Journal - Monthly Detailed (BIR)"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CDJMonthlyDetailedOnePageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDJMonthlyDetailedOnePageToolStripMenuItem.Click
        If BringReportChildToFront("Cash Disbursement Journal - Monthly Detailed (BIR)") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' Same form, mode and absence of JournalDocTypes as the one-page disbursement journal;
        ' only the caption differs, so the BIR copy and the ordinary one can be open together.
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "Cash Disbursement Journal - Monthly Detailed (BIR)"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralJournalMonthlyToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GeneralJournalMonthlyToolStripMenuItem1.Click
        If BringReportChildToFront("General Journal - Monthly (BIR)") Then Exit Sub

        Dim fm As New frmReportDisbursementJournalMonthly2
        ' Matches General Journal - Monthly in form, mode and "JV" JournalDocTypes; its caption
        ' keeps it a separate window.
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "General Journal - Monthly (BIR)"
        fm.JournalDocTypes = New String() {"JV"}
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub GeneralLedgerDetailedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GeneralLedgerDetailedToolStripMenuItem1.Click
        If BringReportChildToFront("General Ledger - Detailed (BIR)") Then Exit Sub
        ' Same license check as the other detailed ledger; an open BIR ledger window is reused
        ' without it.
        If Not frmReportL_Licensekey.Licensed("General Ledger-Detailed", "licensekey_gldetailed", AddressOf Check_License_Key_GLDetailed) Then Exit Sub

        Dim fm As New frmReportGeneralLedger
        fm.ReportMode = "Detailed"
        fm.ReportCaption = "General Ledger - Detailed (BIR)"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub FinancialConditionYearlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinancialConditionYearlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Financial Condition - Yearly Comparative") Then Exit Sub

        Dim fm As New frmReportBalanceSheetComparative
        ' The comparative balance sheet form takes "Monthly Comparative", "Yearly Comparative" or
        ' "Yearly Summarized" in these handlers; the financial condition, statement of financial
        ' condition and balance sheet items each open it under their own captions.
        fm.ReportMode = "Yearly Comparative"
        fm.ReportCaption = "Financial Condition - Yearly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub IncomeAndExpenseYearlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncomeAndExpenseYearlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Income and Expenses - Yearly Comparative") Then Exit Sub

        ' The income statement form in yearly comparative mode; the statement of income and
        ' expenses items open the same mode under a different caption.
        Dim fm As New frmReportIncomeStatement
        fm.ReportMode = "Yearly Comparative"
        fm.ReportCaption = "Income and Expenses - Yearly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncomeAndExpensesYearlyComparativeNoGRFToolStripMenuItem.Click
        If BringReportChildToFront("Income and Expenses - Yearly Comparative (No GRF)") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' The No GRF variant is chosen by a separate ReportMode string rather than by another
        ' property on the form.
        fm.ReportMode = "Yearly Comparative No GRF"
        fm.ReportCaption = "Income and Expenses - Yearly Comparative (No GRF)"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub FinancialConditionConsolidatedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinancialConditionConsolidatedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition Consolidated Report (Sheet 2)") Then Exit Sub

        ' This sheet 2 window is shared with the statement of financial condition and balance
        ' sheet consolidated items, which search for the same caption and open the same form.
        Dim fm As New frmReportFCSheet2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub IncomeAndExpensesConsolidatedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncomeAndExpensesConsolidatedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expense Consolidated Report (Sheet 2)") Then Exit Sub

        ' Opened with no ReportMode; sheet 2 and sheet 3 of the income consolidated report are
        ' separate forms with separate captions.
        Dim fm As New frmReportIncomeSheet2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1.Click
        If BringReportChildToFront("Itemized Schedule of Other Assets and Other Liabilities 2") Then Exit Sub

        ' This item and ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem look for the
        ' same "2" caption and open frmReportItemizedOtherAssetsLP2, so they share a window.
        Dim fm As New frmReportItemizedOtherAssetsLP2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub FinancialConditionConsolidatedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FinancialConditionConsolidatedToolStripMenuItem1.Click
        If BringReportChildToFront("Statement of Financial Condition Consolidated Report (Sheet 3)") Then Exit Sub

        ' Sheet 3 is shared in the same way with BalanceSheetConsolidated2ToolStripMenuItem.
        Dim fm As New frmReportFCSheet3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub IncomeAndExpensesConsolidatedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles IncomeAndExpensesConsolidatedToolStripMenuItem1.Click
        If BringReportChildToFront("Statement of Income and Expense Consolidated Report (Sheet 3)") Then Exit Sub

        Dim fm As New frmReportIncomeSheet3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2.Click
        If BringReportChildToFront("Itemized Schedule of Other Assets and Other Liabilities 1") Then Exit Sub

        ' Caption "1" pairs with the LP3 form and caption "2" with LP2; this item and
        ' ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem share the "1" window.
        Dim fm As New frmReportItemizedOtherAssetsLP3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfFinancialConditionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfFinancialConditionToolStripMenuItem.Click
        If BringReportChildToFront("Balance Sheet Report") Then Exit Sub

        ' Searched by the caption "Balance Sheet Report", not by the menu item's wording, so only
        ' a window with that Text is reused.
        Dim fm As New frmReportBalanceSheet2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfFinancialConditionMonthlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition - Monthly Comparative") Then Exit Sub

        Dim fm As New frmReportBalanceSheetComparative
        fm.ReportMode = "Monthly Comparative"
        ' Monthly Comparative here and on the Balance Sheet - Monthly Comparative item run the
        ' same form and mode; the differing captions keep them apart as windows.
        fm.ReportCaption = "Statement of Financial Condition - Monthly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfFinancialConditionYearlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfFinancialConditionYearlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition - Yearly Comparative") Then Exit Sub

        Dim fm As New frmReportBalanceSheetComparative
        fm.ReportMode = "Yearly Comparative"
        fm.ReportCaption = "Statement of Financial Condition - Yearly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfFinancialConditionYearlyComparativeSummarizedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition - Yearly Comparative Summarized") Then Exit Sub

        Dim fm As New frmReportBalanceSheetComparative
        ' Yearly Summarized is the summarized mode of the comparative form, also used by the
        ' balance sheet yearly summarized item.
        fm.ReportMode = "Yearly Summarized"
        fm.ReportCaption = "Statement of Financial Condition - Yearly Comparative Summarized"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfFinancialConditionConsolidatedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfFinancialConditionConsolidatedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition Consolidated Report (Sheet 2)") Then Exit Sub

        ' A third item pointing at the sheet 2 caption; whichever of the three is clicked first
        ' opens the window the others bring forward.
        Dim fm As New frmReportFCSheet2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfIncomeAndExpensesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfIncomeAndExpensesToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expenses") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' The income statement form with an empty ReportMode; Statement of Operation passes the
        ' same empty mode under another caption, so both can be open.
        fm.ReportMode = ""
        fm.ReportCaption = "Statement of Income and Expenses"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfIncomeAndExpensesMonthlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expenses - Monthly Comparative") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' The statement of income and expenses items and the statement of operation items each
        ' open the income statement form in "Monthly Comparative", "Yearly Comparative" and
        ' "Yearly Summarized" modes under their own captions.
        fm.ReportMode = "Monthly Comparative"
        fm.ReportCaption = "Statement of Income and Expenses - Monthly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfIncomeAndExpensesYearlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expenses - Yearly Comparative") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        fm.ReportMode = "Yearly Comparative"
        fm.ReportCaption = "Statement of Income and Expenses - Yearly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfIncomeAndExpensesYearlyComparative2ToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expenses - Yearly Comparative (No GRF)") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' No GRF yearly comparative again, but this caption differs from the one the Income and
        ' Expenses No GRF item searches for, so each item keeps its own window.
        fm.ReportMode = "Yearly Comparative No GRF"
        fm.ReportCaption = "Statement of Income and Expenses - Yearly Comparative (No GRF)"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfIncomeAndExpensesYearlyComparativeSummarizedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expenses - Yearly Comparative Summarized") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        fm.ReportMode = "Yearly Summarized"
        fm.ReportCaption = "Statement of Income and Expenses - Yearly Comparative Summarized"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Income and Expenses Consolidated Report") Then Exit Sub

        ' The consolidated income and expenses report uses its own form, not the sheet 2 or sheet
        ' 3 forms opened by the consolidated items above.
        Dim fm As New frmReportStatementOperationConsolidatedLP
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ScheduleOfLoansReceivableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScheduleOfLoansReceivableToolStripMenuItem.Click
        If BringReportChildToFront("Schedule of Loans Receivable") Then Exit Sub

        Dim fm As New frmReportLoanForwardBalance
        ' The schedule of loans receivable is not a separate form: it is the loan forward balance
        ' form with ReportMode "Schedule".
        fm.ReportMode = "Schedule"
        fm.ReportCaption = "Schedule of Loans Receivable"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem.Click
        If BringReportChildToFront("Itemized Schedule of Other Assets and Other Liabilities 1") Then Exit Sub

        Dim fm As New frmReportItemizedOtherAssetsLP3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemizedScheduleOfOtherAssetsLiabilities2ToolStripMenuItem.Click
        If BringReportChildToFront("Itemized Schedule of Other Assets and Other Liabilities 2") Then Exit Sub

        Dim fm As New frmReportItemizedOtherAssetsLP2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ComparativeBalanceSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComparativeBalanceSheetToolStripMenuItem.Click
        If BringReportChildToFront("Balance Sheet - Monthly Comparative") Then Exit Sub

        Dim fm As New frmReportBalanceSheetComparative
        ' Same form and mode as the statement of financial condition monthly comparative; the
        ' balance sheet caption makes it a separate window.
        fm.ReportMode = "Monthly Comparative"
        fm.ReportCaption = "Balance Sheet - Monthly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub BalSheetYearlyCompToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalSheetYearlyCompToolStripMenuItem.Click
        If BringReportChildToFront("Balance Sheet - Yearly Comparative") Then Exit Sub

        ' Yearly comparative balance sheet: the same mode as the financial condition yearly items,
        ' under a third caption.
        Dim fm As New frmReportBalanceSheetComparative
        fm.ReportMode = "Yearly Comparative"
        fm.ReportCaption = "Balance Sheet - Yearly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub BalSheetYearlyCompSumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalSheetYearlyCompSumToolStripMenuItem.Click
        If BringReportChildToFront("Balance Sheet - Yearly Comparative Summarized") Then Exit Sub

        Dim fm As New frmReportBalanceSheetComparative
        fm.ReportMode = "Yearly Summarized"
        fm.ReportCaption = "Balance Sheet - Yearly Comparative Summarized"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub BalanceSheetConsolidatedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceSheetConsolidatedToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition Consolidated Report (Sheet 2)") Then Exit Sub

        ' The balance sheet consolidated item also resolves to the sheet 2 window.
        Dim fm As New frmReportFCSheet2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub BalanceSheetConsolidated2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceSheetConsolidated2ToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Financial Condition Consolidated Report (Sheet 3)") Then Exit Sub

        ' The sheet 3 counterpart, sharing its window with
        ' FinancialConditionConsolidatedToolStripMenuItem1.
        Dim fm As New frmReportFCSheet3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles StatementOfOperationToolStripMenuItem1.Click
        If BringReportChildToFront("Statement of Operation") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' Statement of Operation starts the group of income statement variants opened from these
        ' items: plain, monthly and yearly comparative, summarized, monthly comparative 2, with
        ' range, fiscal year, with range fiscal year, and yearly comparative fiscal year.
        fm.ReportMode = ""
        fm.ReportCaption = "Statement of Operation"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementMonthlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementMonthlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - Monthly Comparative") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        fm.ReportMode = "Monthly Comparative"
        fm.ReportCaption = "Statement of Operation - Monthly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationYearlyComparativeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfOperationYearlyComparativeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - Yearly Comparative") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' Yearly comparative under the statement of operation caption; the income and expenses
        ' items open the same mode under their own captions.
        fm.ReportMode = "Yearly Comparative"
        fm.ReportCaption = "Statement of Operation - Yearly Comparative"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementYearlyCompSumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementYearlyCompSumToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - Yearly Comparative Summarized") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' The summarized yearly view under the operation caption, in the same mode the income and
        ' expenses summarized item uses.
        fm.ReportMode = "Yearly Summarized"
        fm.ReportCaption = "Statement of Operation - Yearly Comparative Summarized"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationMonthlyComparative2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfOperationMonthlyComparative2ToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - Monthly Comparative 2") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' Monthly Comparative 2 is a ReportMode string distinct from Monthly Comparative, with its
        ' own caption.
        fm.ReportMode = "Monthly Comparative 2"
        fm.ReportCaption = "Statement of Operation - Monthly Comparative 2"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationWithRangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfOperationWithRangeToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - With Range") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' With Range and With Range Fiscal Year are two separate modes, and each has its own
        ' window.
        fm.ReportMode = "With Range"
        fm.ReportCaption = "Statement of Operation - With Range"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationFiscalYearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfOperationFiscalYearToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - Fiscal Year") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' The fiscal year modes are the last variants of the income statement form here; each
        ' caption differs, so all of them can be open side by side.
        fm.ReportMode = "Fiscal Year"
        fm.ReportCaption = "Statement of Operation - Fiscal Year"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationWithRangeFiscalYearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfOperationWithRangeFiscalYearToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - With Range Fiscal Year") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' With Range Fiscal Year combines the range and fiscal year choices into one mode string
        ' rather than two properties.
        fm.ReportMode = "With Range Fiscal Year"
        fm.ReportCaption = "Statement of Operation - With Range Fiscal Year"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfOperationYearlyComparativeFiscalYearToolStripMenuItem.Click
        If BringReportChildToFront("Statement of Operation - Yearly Comparative Fiscal Year") Then Exit Sub

        Dim fm As New frmReportIncomeStatement
        ' As in every handler in this file, the new form is parented before Show, so it opens
        ' inside the MDI window and, once its Text matches, is found by the caption search on the
        ' next click.
        fm.ReportMode = "Yearly Comparative Fiscal Year"
        fm.ReportCaption = "Statement of Operation - Yearly Comparative Fiscal Year"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

End Class
