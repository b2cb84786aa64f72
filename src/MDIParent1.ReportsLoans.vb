' Routes the report menu clicks of the MDI parent to report child windows. A handler may first
' pass a licence gate. It then calls a helper for its report form, which builds a factory lambda
' that sets ReportMode. OpenReportLChild either reuses an open child whose Text equals the caption
' or invokes the factory and shows the new form inside this parent. Because reuse is keyed only on
' the caption string, menu items that pass the same caption share one window. Member ledger
' printing takes its own path: it shows a client picker modally and hands the chosen client to a
' new statement form.
Partial Public Class MDIParent1

    ' Menu Report > Loan Monitoring, Loans, Account Balance, Member Ledger Printing, Client List and
    ' Others: each item brings an open child with the same caption to the front, else opens its
    ' report screen with the variant (ReportMode) that gives that caption. The reports that have a
    ' licence key (Check_License_Key_*) open only when the key is valid or entered.

    Private Sub OpenReportLChild(ByVal caption As String, ByVal create As Func(Of Form))
        ' Scans the current MDI children, and the first one whose Text equals caption is reused.
        ' The factory is then never called, and no second copy of that report appears.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = caption Then

                ' BringToFront only raises the existing window, which keeps the mode and filters
                ' it was opened with, even when a different menu item with the same caption was
                ' clicked.
                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        ' The factory runs only here, after no match was found, so the report form is not
        ' constructed at all when an existing window is reused.
        Dim fm As Form = create()
        ' MdiParent is set before Show so the form opens inside this parent and is listed in
        ' MdiChildren for the next caption lookup.
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub OpenLoanMonitoring(ByVal mode As String, ByVal caption As String)
        ' The object initializer sets ReportMode right after the constructor and before Show, so
        ' the form's Load handler already sees the mode. The caption is not assigned to the form
        ' here, so reuse works only when the form's own Text ends up equal to this string.
        OpenReportLChild(caption, Function() New frmReportMonthlyLoanReleased With {.ReportMode = mode})
    End Sub

    Private Sub OpenLoanBalance(ByVal mode As String, ByVal caption As String)
        ' Every Loan Balance item builds this same form, and only the mode differs. Distinct
        ' captions let each variant stay open in its own window.
        OpenReportLChild(caption, Function() New frmReportLoanForwardBalance With {.ReportMode = mode})
    End Sub

    Private Sub OpenAccountBalance(ByVal mode As String, ByVal caption As String)
        OpenReportLChild(caption, Function() New frmReportAccountBalance With {.ReportMode = mode})
    End Sub

    Private Sub OpenAging(ByVal mode As String, ByVal caption As String)
        OpenReportLChild(caption, Function() New frmReportL_Aging With {.ReportMode = mode})
    End Sub

    Private Sub OpenAgingPar(ByVal mode As String, ByVal caption As String)
        OpenReportLChild(caption, Function() New frmReportL_AgingPar With {.ReportMode = mode})
    End Sub

    Private Sub OpenLoanStatistics(ByVal mode As String, ByVal caption As String)
        OpenReportLChild(caption, Function() New frmReportL_LoanStatistics With {.ReportMode = mode})
    End Sub

    Private Sub OpenAccountMultiColumns(ByVal mode As String, ByVal caption As String)
        OpenReportLChild(caption, Function() New frmReportL_AccountMultiColumns With {.ReportMode = mode})
    End Sub

    Private Sub OpenClientList(ByVal mode As String, ByVal caption As String)
        OpenReportLChild(caption, Function() New frmReportL_ClientList With {.ReportMode = mode})
    End Sub

    ' Loan Monitoring

    Private Sub AllMatureLoansToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllMatureLoansToolStripMenuItem.Click
        ' When Licensed returns False the handler exits before any window lookup, so not even an
        ' already open copy of this report is brought forward.
        If Not frmReportL_Licensekey.Licensed("All Matured Loans", "licensekey_maturedloansall", AddressOf Check_License_Key_MaturedLoansAll) Then Exit Sub
        OpenLoanMonitoring("All Matured", "All Matured Loans")
    End Sub

    Private Sub MaturedLoansToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaturedLoansToolStripMenuItem.Click
        ' Gives the same caption as ToolStripMenuItemMonthlyMaturingLoans, so whichever item is
        ' clicked second only raises the window the first one opened.
        If Not frmReportL_Licensekey.Licensed("Monthly Matured Loans", "licensekey_maturedloans", AddressOf Check_License_Key_MaturedLoans) Then Exit Sub
        OpenLoanMonitoring("Monthly Matured", "Monthly Matured Loans")
    End Sub

    Private Sub NoMovementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoMovementToolStripMenuItem.Click
        If Not frmReportL_Licensekey.Licensed("No Movement", "licensekey_nomovement", AddressOf Check_License_Key_NoMovement) Then Exit Sub
        ' Mode and caption differ here, and only the caption takes part in the reuse lookup, while
        ' only the mode reaches the form.
        OpenLoanMonitoring("No Movement", "Loans - No Movement")
    End Sub

    Private Sub NoDeductionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoDeductionToolStripMenuItem.Click
        If Not frmReportL_Licensekey.Licensed("No Deductions", "licensekey_nodeductions", AddressOf Check_License_Key_NoDeductions) Then Exit Sub
        OpenLoanMonitoring("No Deductions", "Loans - No Deductions")
    End Sub

    Private Sub UnderDeductionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnderDeductionsToolStripMenuItem.Click
        If Not frmReportL_Licensekey.Licensed("Under Deductions", "licensekey_underdeductions", AddressOf Check_License_Key_UnderDeductions) Then Exit Sub
        OpenLoanMonitoring("Under Deductions", "Loans - Under Deductions")
    End Sub

    Private Sub OverDeductionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OverDeductionToolStripMenuItem.Click
        If Not frmReportL_Licensekey.Licensed("Over Deductions", "licensekey_overdeductions", AddressOf Check_License_Key_OverDeductions) Then Exit Sub
        OpenLoanMonitoring("Over Deductions", "Loans - Over Deductions")
    End Sub

    ' Loans

    Private Sub ToolStripMenuItemMonthlyMaturingLoans_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemMonthlyMaturingLoans.Click
        ' The same screen as Loan Monitoring > Monthly Matured Loans, under the same licence key.
        If Not frmReportL_Licensekey.Licensed("Monthly Matured Loans", "licensekey_maturedloans", AddressOf Check_License_Key_MaturedLoans) Then Exit Sub
        ' The caption matches the Loan Monitoring item, so if that window is already open this
        ' click only raises it.
        OpenLoanMonitoring("Monthly Matured", "Monthly Matured Loans")
    End Sub

    Private Sub LoanPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanPToolStripMenuItem.Click
        OpenLoanBalance("Per Type", "Loan Balance - Per Type")
    End Sub

    Private Sub LoanBalanceSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanBalanceSummaryToolStripMenuItem.Click
        OpenLoanBalance("Summary", "Loan Balance - Summary")
    End Sub

    Private Sub LoanBalanceOverPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanBalanceOverPaymentToolStripMenuItem.Click
        OpenLoanBalance("Over Payment", "Loan Balance - Over Payment")
    End Sub

    Private Sub LoanBalanceMultiColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanBalanceMultiColumnsToolStripMenuItem.Click
        OpenLoanBalance("Multi-Columns", "Loan Balance - Multi-Columns")
    End Sub

    Private Sub ScheduleOfLoansReceivableToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ScheduleOfLoansReceivableToolStripMenuItem1.Click
        OpenLoanBalance("Schedule", "Schedule of Loans Receivable")
    End Sub

    ' MDIParent1.SetupAndReportHandlers.vb holds an empty AgingOfReceivablesToolStripMenuItem_Click with no Handles;
    ' this handler takes another name.
    Private Sub AgingOfReceivablesReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgingOfReceivablesToolStripMenuItem.Click
        ' The mode strings "1", "2", "3" and "One Day" pass unchanged into ReportMode, so renaming
        ' one here changes what frmReportL_Aging receives.
        OpenAging("1", "Aging of Receivables")
    End Sub

    Private Sub AgingOfReceivables2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgingOfReceivables2ToolStripMenuItem.Click
        OpenAging("2", "Aging of Receivables 2")
    End Sub

    Private Sub AgingOfReceivables3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgingOfReceivables3ToolStripMenuItem.Click
        OpenAging("3", "Aging of Receivables 3")
    End Sub

    Private Sub AccountsRecOneDayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountsRecOneDayToolStripMenuItem.Click
        OpenAging("One Day", "Accounts Rec - One Day")
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' The item name says nothing about the report; the mode "PAR" and the caption fix which
        ' variant opens.
        OpenAgingPar("PAR", "Aging of Loans - PAR")
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        OpenAgingPar("PAR 2", "Aging of Loans - PAR 2")
    End Sub

    Private Sub AccountReceivableAnalysisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountReceivableAnalysisToolStripMenuItem.Click
        ' The plain ARA item needs no licence check, unlike the ARA with Address item below,
        ' though both open frmReportL_AgingPar.
        OpenAgingPar("ARA", "Accounts Receivable Analysis (ARA)")
    End Sub

    Private Sub ARAWithAddressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ARAWithAddressToolStripMenuItem.Click
        ' The menu item's tooltip: License Key Required.
        If Not frmReportL_Licensekey.Licensed("ARA with Address", "licensekey_ara", AddressOf Check_License_Key_ARA) Then Exit Sub
        ' The caption differs from the plain ARA item, so both can be open at once on the same
        ' form type.
        OpenAgingPar("ARA Address", "Accounts Receivable Analysis with Address")
    End Sub

    Private Sub LoanStatisticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanStatisticsToolStripMenuItem.Click
        ' frmReportL_LoanStatistics also serves Other Payables and the four premium reports under
        ' Others, each chosen by its mode.
        OpenLoanStatistics("Loan Statistics", "Loan Statistics")
    End Sub

    Private Sub OtherPayablesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OtherPayablesToolStripMenuItem.Click
        OpenLoanStatistics("Other Payables", "Other Payables")
    End Sub

    ' Account Balance

    Private Sub AccountBalancePerTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountBalancePerTypeToolStripMenuItem.Click
        OpenAccountBalance("Per Type", "Account Balance Per Type")
    End Sub

    Private Sub AccountBalanceMultiColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountBalanceMultiColumnsToolStripMenuItem.Click
        ' The mode "Credit" sits beside "Debit", "Loan-Accounts" and the two gender modes, all on
        ' frmReportL_AccountMultiColumns.
        OpenAccountMultiColumns("Credit", "Account Balance ( Multi-Columns )")
    End Sub

    Private Sub AccountBalanceMultiColumnsWithGenderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountBalanceMultiColumnsWithGenderToolStripMenuItem.Click
        ' Both gender variants check the same key name, so the credit and loan-accounts versions
        ' are gated together.
        If Not frmReportL_Licensekey.Licensed("Account Balance with Gender", "licensekey_accountbalancewithgender", AddressOf Check_License_Key_AccountBalanceWithGender) Then Exit Sub
        OpenAccountMultiColumns("Credit Gender", "Account Balance ( Multi-Columns ) Gender/Address")
    End Sub

    Private Sub DebitAccountBalanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebitAccountBalanceToolStripMenuItem.Click
        ' The debit variants share frmReportAccountBalance with Per Type and differ only in mode
        ' and caption.
        OpenAccountBalance("Debit", "Debit Account Balance")
    End Sub

    Private Sub DebitAccountBalancePerTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebitAccountBalancePerTypeToolStripMenuItem.Click
        OpenAccountBalance("Debit Per Type", "Debit Account Balance Per Type")
    End Sub

    Private Sub DebitAccountBalanceMultiColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DebitAccountBalanceMultiColumnsToolStripMenuItem.Click
        OpenAccountMultiColumns("Debit", "Debit Account Balance ( Multi-Columns )")
    End Sub

    Private Sub LoanAccountsBalanceMultiColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanAccountsBalanceMultiColumnsToolStripMenuItem.Click
        OpenAccountMultiColumns("Loan-Accounts", "Loan-Accounts Balance ( Multi-Columns )")
    End Sub

    Private Sub LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem.Click
        If Not frmReportL_Licensekey.Licensed("Account Balance with Gender", "licensekey_accountbalancewithgender", AddressOf Check_License_Key_AccountBalanceWithGender) Then Exit Sub
        OpenAccountMultiColumns("Loan-Accounts Gender", "Loan-Accounts Balance ( Multi-Columns ) With Gender")
    End Sub

    ' Member Ledger Printing: pick the member, then the member's ledger (Client Statement).

    Private Sub MemberLedgerPrinting2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MemberLedgerPrinting2ToolStripMenuItem.Click
        If Not frmReportL_Licensekey.Licensed("Member Ledger Printing", "licensekey_memberledger", AddressOf Check_License_Key_MemberLedger) Then Exit Sub
        ' frm_select is a local form, not an MDI child, and ShowDialog blocks this handler until
        ' the picker closes.
        Dim frm_select As New frmSelectClient2
        ' orderby_pass carries an ORDER BY clause as text, so the picker lists clients sorted by
        ' account_name.
        frm_select.orderby_pass = "ORDER BY account_name"
        ' Any result other than OK opens nothing, and the picker is still disposed below.
        If frm_select.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' No caption lookup happens here, so each confirmed pick opens a new statement window,
            ' even for a client whose ledger is already open.
            Dim fm As New frmReportClientStatement
            ' The three pass properties are set before Show so the statement form can use the
            ' chosen client's id, code and name when it loads.
            fm.idclient_pass = frm_select.Idclient_return
            fm.client_code_pass = frm_select.client_code_return
            fm.account_name_pass = frm_select.client_name_return
            fm.MdiParent = Me
            fm.Show()
            fm.Focus()
        End If
        ' A form shown with ShowDialog is not disposed when it closes. It is disposed here on both
        ' paths, after its return values have been copied.
        frm_select.Dispose()
    End Sub

    ' Client List

    Private Sub ClientListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientListToolStripMenuItem.Click
        ' Mode and caption are the same string here, while the other client list variants pass a
        ' caption that differs from the mode.
        OpenClientList("Client List", "Client List")
    End Sub

    Private Sub ClientList2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientList2ToolStripMenuItem.Click
        OpenClientList("Spreadsheet", "Client List (for Spreadsheet)")
    End Sub

    Private Sub BirthdayListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BirthdayListToolStripMenuItem.Click
        OpenClientList("Birthday", "Birthday List")
    End Sub

    Private Sub ClientListNoMembershipToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientListNoMembershipToolStripMenuItem.Click
        OpenClientList("Membership", "Client List - Membership")
    End Sub

    Private Sub ClientListBIRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientListBIRToolStripMenuItem.Click
        ' The licence check comes before the caption lookup, as in the other gated handlers.
        If Not frmReportL_Licensekey.Licensed("Client List - All Fields", "licensekey_clientlistallfields", AddressOf Check_License_Key_ClientListAllFields) Then Exit Sub
        OpenClientList("All Fields", "Client List - All Fields")
    End Sub

    ' Others: premium (a loan charge deducted from the proceeds) reports.

    Private Sub TotalPremiumReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalPremiumReportToolStripMenuItem.Click
        ' Each premium caption is distinct, so these reports can stay open beside Loan Statistics
        ' on the same form type.
        OpenLoanStatistics("Premium", "Total Premium Report")
    End Sub

    Private Sub TotalPremiumReportWithLoanTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalPremiumReportWithLoanTypeToolStripMenuItem.Click
        OpenLoanStatistics("Premium Loan Type", "Total Premium Report - with Loan Type")
    End Sub

    Private Sub TotalMonthlyPremiumReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalMonthlyPremiumReportToolStripMenuItem.Click
        OpenLoanStatistics("Premium Monthly", "Total Monthly Premium Report")
    End Sub

    Private Sub TotalMonthlyPremiumForReloanReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalMonthlyPremiumForReloanReportToolStripMenuItem.Click
        ' The mode says Refund while the menu item's name says Reloan, and only the mode string
        ' reaches the form.
        OpenLoanStatistics("Premium Refund", "Total Monthly Premium Refund Report")
    End Sub

End Class
