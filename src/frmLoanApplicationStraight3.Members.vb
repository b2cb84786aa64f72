' Drives the loan application screen's Amortization and Net Proceeds tabs and checks its amount
' fields. Net Proceeds lines are held in myDataSetTranDet.Tables(0). FillData_TranDet loads that
' table; the button and grid handlers and ComputeNetProceed change it, write it back through
' myAdapterTranDet.Update, and then call RefreshTotals. Most actions need admin status or
' AddRight, an unposted loan (CheckBoxPosted unchecked) and a saved loan (Loan_ID > 0).
' ComputeNetProceed also needs the loan header already loaded in myDataSetLoan.Tables(0).Rows(0).
' The schedule is built by CalculateAmortization and reloaded by FillData_Amortization, and
' RefreshTotals_Amortization then sums it.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplicationStraight3


    Private Sub ButtonCalculateAmort_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' A Loan_ID of zero or less means no loan row exists yet, so there is nothing for a
        ' schedule to attach to.
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A posted loan leaves its schedule untouched, and no message is shown.
        If CheckBoxPosted.Checked Then Exit Sub
        ' IsNumeric runs before CDbl, and OrElse skips the conversion for text such as "abc", so
        ' CDbl never throws here; zero and negative amounts are refused as well.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The count of payments is tested, but focus goes to TextBoxTerms, because the message
        ' asks the user for the terms and mode that the count follows from.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' Order matters: the schedule is calculated, then the amortization data is filled, and the
        ' totals are summed last from myDataSetAmortization so they show the rows just built.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCompute.Click: as in frmLoanApplicationBenefitsDeduction
    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ' ComputeNetProceed does its own rights, posted and saved-loan checks, so the button needs
        ' none.
        ComputeNetProceed()
    End Sub


    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' The Tables.Count test guards Tables(0), which exists only after FillData_TranDet has
            ' run; an empty table needs no prompt.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Delete marks each saved row as Deleted rather than removing it; rows already marked
            ' are skipped.
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            ' One Update sends a DELETE for every marked row. RefreshTotals then sums the table
            ' again and skips any row still marked Deleted, so an empty table shows 0.00 totals.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteItem.Click: as in frmLoanApplicationBenefitsDeduction
    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click
        Try
            ' `Or` is true when either flag is set; when both are false, the Else branch leaves at
            ' once.
            If gbAdminStatus Or AddRight = True Then
                If CheckBoxPosted.Checked = True Then Exit Sub
                ' Tables(0) is read without a Tables.Count check, so FillData_TranDet must have
                ' loaded the table before this button is used.
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            Else
                Exit Sub
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter on the prompt keeps
            ' the line.
            If MsgBox("Do you want to DELETE this item?", _
                      MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent deletes the DataRow under the grid's current position. EndEdit
                ' commits any pending edit, and Update then writes the delete to the database
                ' before the totals are redrawn.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonOutstandingLoan_Click(sender As Object, e As EventArgs) Handles ButtonOutstandingLoan.Click
        ' Pays a released loan of the client out of these proceeds: the principal it still owes is
        ' credited to that loan on the Net Proceeds tab.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The dialog gets this loan's client through idclient_pass before it is shown; its
            ' *_return members are read only after it closes with OK.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The returned principal is rounded to 2 decimals before it is stored, e.g.
                ' 10,000.456 becomes 10,000.46.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                ' idloan_previous holds the earlier loan's id, not Loan_ID. The
                ' "idloan_previous=Loan_ID" test in ComputeNetProceed therefore does not count
                ' this line, and charges can still be computed afterwards.
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                ' The amount goes in credit and credit2 alike. RefreshTotals sums only debit and
                ' credit, so this line lowers the net proceeds, e.g. debit 50,000.00 less credit
                ' 12,000.00 shows 38,000.00.
                row("debit") = 0
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                ' Add, EndEdit and Update insert the new line at once, so it is saved even if the
                ' form is closed without another save.
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonPrintLoan.Click: as in frmLoanApplicationStraight_Restructure
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click

        ' The parentheses negate the whole `Or`: printing is refused only when the user has
        ' neither admin status nor AddRight.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        ' The document date passed to the print form is the value returned by GetServerDate.
        fPrintingLoanApplication.doc_date_pass = GetServerDate()


        Dim prntparam As New ModuleStructures.PRINTING_PARAMETERS

        ' The structure created with New is replaced by the one GetPrintingParameters returns for
        ' "LOAN APPLICATION".
        prntparam = GetPrintingParameters("LOAN APPLICATION")

        fPrintingLoanApplication.printing_font_size_pass = prntparam.printing_font_size
        fPrintingLoanApplication.printing_font_style_pass = prntparam.printing_font

        ' A font size equal to Nothing (the empty or zero value of its type) is taken to mean no
        ' printing setup exists, so the user gets a message and no print dialog.
        If Not prntparam.printing_font_size = Nothing Then
            fPrintingLoanApplication.ShowDialog()
        Else
            MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

    End Sub


    Private Sub ComboBoxChargesType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChargesType1.SelectedIndexChanged
        ' A charge type the user picks brings its interest rate, terms and service rate; while the
        ' list is being bound (not focused) the loading code calls Enter_InterestRate itself.
        If Not ComboBoxChargesType1.Focused Then Exit Sub
        ' While the list is bound, SelectedValue can be the DataRowView itself; its ToString would
        ' be the type name rather than an id, so such values are skipped.
        If ComboBoxChargesType1.SelectedValue Is Nothing OrElse TypeOf ComboBoxChargesType1.SelectedValue Is DataRowView Then Exit Sub
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue.ToString)
    End Sub

    ' RadioButtonDiminishing.CheckedChanged: as in frmLoanApplicationStraight_Restructure
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        ' Checking Diminishing clears the add-on, deducted and straight choices and makes
        ' Declining available but unchecked. CalculateAmortization and ComputePrincipalAmount both
        ' read RadioButtonDiminishing, so this choice changes both the schedule and the principal
        ' line.
        If RadioButtonDiminishing.Checked = True Then
            RadioButtonAddOn1.Checked = False
            RadioButtonDeductedInAdvance1.Checked = False
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = True
            RadioButtonStraight.Checked = False
        Else
            ' Unchecking returns the form to straight add-on interest and locks Declining off, so
            ' no stale Declining tick survives.
            RadioButtonAddOn1.Checked = True
            RadioButtonDeductedInAdvance1.Checked = False
            RadioButtonStraight.Checked = True
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = False
        End If
    End Sub


    Private Sub RadioButtonPayroll_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPayroll.CheckedChanged
        ' Payroll deduction or post-dated checks: the PDC tab is only for loans paid by PDC.
        TabPagePDC.Enabled = Not RadioButtonPayroll.Checked
    End Sub


    Private Sub TextBoxInterestForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A point is accepted only while the text has none; with "12.5" in the box, a second "."
        ' is dropped by setting e.Handled.
        If e.KeyChar = "."c AndAlso Not TextBoxInterestForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxPaySlipdeduction_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPaySlipdeduction.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' Same rule as the other amount boxes: Backspace passes as a control character, and
        ' letters and a second point are refused.
        If e.KeyChar = "."c AndAlso Not TextBoxPaySlipdeduction.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxPaySlipdeduction_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxPaySlipdeduction.Validating
        ' An amount: empty means zero, anything else must be a number; shown with 2 decimals.
        If Trim(TextBoxPaySlipdeduction.Text) = "" Then TextBoxPaySlipdeduction.Text = "0"
        If Not IsNumeric(TextBoxPaySlipdeduction.Text) Then
            MsgBox("Please enter a number.", MsgBoxStyle.Information, Me.Text)
            ' Cancel keeps focus in the box until a number is entered.
            e.Cancel = True
            Exit Sub
        End If
        ' Shown with a leading zero, parentheses for negatives and default grouping, e.g. 1234.5
        ' becomes "1,234.50"; IsNumeric accepts that text, so validating it again passes.
        TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub


    Private Sub TextBoxPrincipalForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPrincipalForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A point is allowed only while the box has none; every other non-digit key is suppressed.
        If e.KeyChar = "."c AndAlso Not TextBoxPrincipalForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxSalary_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxSalary.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' Same key filter as the other amount boxes, so the Validating check below rarely sees
        ' letters typed by hand.
        If e.KeyChar = "."c AndAlso Not TextBoxSalary.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxSalary_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxSalary.Validating
        ' An amount: empty means zero, anything else must be a number; shown with 2 decimals.
        If Trim(TextBoxSalary.Text) = "" Then TextBoxSalary.Text = "0"
        If Not IsNumeric(TextBoxSalary.Text) Then
            MsgBox("Please enter a number.", MsgBoxStyle.Information, Me.Text)
            e.Cancel = True
            Exit Sub
        End If
        ' Same display format as the payslip deduction, e.g. 25000 becomes "25,000.00".
        TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub


    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        ' An amount typed on a Net Proceeds line is saved at once and the totals shown again.
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            ' Only the debit and credit columns trigger a save; edits in other columns stay
            ' pending until another action calls Update.
            Dim col As String = dgvTranDet.Columns(e.ColumnIndex).Name
            If col <> "debit" And col <> "credit" Then Exit Sub
            ' An emptied cell is set to 0, so the saved line keeps a number and RefreshTotals adds
            ' 0 for it.
            If IsDBNull(dgvTranDet.Rows(e.RowIndex).Cells(col).Value) OrElse dgvTranDet.Rows(e.RowIndex).Cells(col).Value Is Nothing Then
                dgvTranDet.Rows(e.RowIndex).Cells(col).Value = 0
            End If
            ' EndEdit pushes the grid's edit into the DataRow first; without it, Update would not
            ' see the new amount.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' FillData_TranDet: as in frmLoanApplicationBenefitsDeduction (frmLoanApplicationBenefitsDeduction.NetProceeds.vb)
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Clearing the tables makes Fill create a fresh "trandet" table instead of merging
            ' into the rows of a previous loan, so Tables(0) is always that loan's lines.
            myDataSetTranDet.Tables.Clear()
            ' The adapter's SelectCommand must already hold an "@idloan" parameter; only its value
            ' is set here.
            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            ' The binding source is pointed at the new table object, because the one it was bound
            ' to was cleared away.
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Totals of the Net Proceeds lines: debit (the principal and debit charges) less credit (the
    ''' charges taken from the loan) is the net proceeds released to the client.
    ''' </summary>
    Private Sub RefreshTotals()
        Dim Total_Debit As Double = 0
        Dim Total_Credit As Double = 0
        If myDataSetTranDet.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                ' Rows marked Deleted but not yet saved are skipped, since reading their fields
                ' would throw.
                If row.RowState = DataRowState.Deleted Then Continue For
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        ' Each total is rounded before subtracting, so the net always equals the two shown
        ' figures, e.g. 50,000.00 - (1,500.00 + 500.00) = 48,000.00.
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
    End Sub


    ''' <summary>
    ''' Shows the totals of the schedule on the Amortization tab: principal, interest, service fee
    ''' and amount of all rows (the opening row, pay_order 0, carries zeros).
    ''' </summary>
    Private Sub RefreshTotals_Amortization()
        Dim Total_Principal As Double = 0
        Dim Total_Interest As Double = 0
        Dim Total_Service As Double = 0
        Dim Total_Amort As Double = 0
        If myDataSetAmortization.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetAmortization.Tables(0).Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Each column is checked before it is read, so a schedule table without, for
                ' example, "service" just shows 0.00 for it.
                If row.Table.Columns.Contains("principal") AndAlso Not IsDBNull(row("principal")) Then Total_Principal += CDbl(row("principal"))
                If row.Table.Columns.Contains("interest") AndAlso Not IsDBNull(row("interest")) Then Total_Interest += CDbl(row("interest"))
                If row.Table.Columns.Contains("service") AndAlso Not IsDBNull(row("service")) Then Total_Service += CDbl(row("service"))
                If row.Table.Columns.Contains("amount") AndAlso Not IsDBNull(row("amount")) Then Total_Amort += CDbl(row("amount"))
            Next
        End If
        TextBoxTotalPrincipal.Text = FormatNumber(Math.Round(Total_Principal, 2), 2)
        TextBoxTotalInterest.Text = FormatNumber(Math.Round(Total_Interest, 2), 2)
        TextBoxTotalService.Text = FormatNumber(Math.Round(Total_Service, 2), 2)
        TextBoxTotalAmort.Text = FormatNumber(Math.Round(Total_Amort, 2), 2)
    End Sub


    ''' <summary>
    ''' The bank-wide (diminishing balance) amortization shown beside the loan: the level payment
    ''' that pays off the loan at the periodic rate over the number of payments.
    ''' </summary>
    Private Sub CalculateBankWide()
        Try
            Dim loan As Double = 0
            Dim rate As Double = 0
            Dim n As Double = 0
            If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
            ' The rate box holds a percent, e.g. 12 becomes 0.12.
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            ' Only yearly interest on monthly terms is divided by 12; in any other pairing the
            ' rate is used as the rate per payment.
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            ' With no payments the result stays 0. A zero rate splits the loan evenly, since Pmt
            ' cannot take a zero rate here, e.g. 12,000 over 12 gives 1,000.00.
            If n > 0 Then
                If rate = 0 Then
                    payment = loan / n
                Else
                    ' The loan is passed as a negative present value, so Pmt returns a positive
                    ' payment, e.g. 12,000 at 0.01 over 12 gives 1,066.19.
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            ' Any failure in parsing or in Pmt shows 0.00 instead of an error message.
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

    ' F1Help: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.HalfMonthPaymentDays.vb)
    Private Sub F1Help()
        Try
            Dim child As frmHelp
            ' Open MDI children are searched by window title, so only one help window is kept and
            ' a second F1 just brings it to the front.
            For Each ChildForm As Form In MDIParent1.MdiChildren
                If ChildForm.Text = "Help - Loan Application" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            child = New frmHelp
            ' The page is a file under the application's startup folder; the title set next is
            ' what the search above looks for.
            child.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Loan Application.html"
            child.Text = "Help - Loan Application"
            child.MdiParent = MDIParent1
            child.Show()
            child.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the schedule the loan asks for: straight (add-on or deducted interest), or
    ''' diminishing, where the Declining box picks the declining-balance schedule.
    ''' </summary>
    Private Sub CalculateAmortization()
        ' Only RadioButtonDiminishing is read here; any other state builds the straight schedule.
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight()
        End If
    End Sub


    ''' <summary>
    ''' Add-on interest of the whole loan: amount x rate x term. The rate is per year when the loan
    ''' type's interest is "YEAR" (MONTH terms count as months / 12 of a year, DAY terms over a
    ''' 360-day year, as in the amortization routines), else per term unit.
    ''' </summary>
    Private Function Compute_TotalInterest() As Double
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' In the YEAR case with MONTH terms, 100,000 at 12% for 6 months gives 100,000 x 0.12 x
        ' 0.5 = 6,000.00, and 90 DAY terms give 0.25 of a year, or 3,000.00.
        If interest_type = "YEAR" Then
            Select Case terms_type
                Case "MONTH"
                    terms = terms / 12
                Case "DAY"
                    terms = terms / 360
            End Select
        End If
        ' When interest is not "YEAR", the terms stay in their own units, e.g. 2% monthly for 6
        ' months on 100,000 is 12,000.00; a non-numeric field counts as 0 and yields 0.
        Return Math.Round(loan * rate * terms, 2)
    End Function

    ' ComputeNetProceed: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.NetProceeds.vb)
    Private Sub ComputeNetProceed()

        '
        '  COMPUTE CLIENTS PROCEED
        '

        '  MAIN LOAN
        'GET PRINCIPAL AMOUNT
        '  GET TERMS
        '  GET TERMS APPLIED
        '  GET PENALTY RATE

        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try

            ' Without rights, on a posted loan or on an unsaved loan, the routine does nothing and
            ' shows no message.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub

                ' DoEvents lets the wait cursor paint before the database work starts.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                '
                ' PRINCIPAL AMOUNT
                '
                Dim principal_proceed As Double = 0
                ' The first line debits the principal (plus add-on interest when chosen) and sets
                ' idloan_previous to Loan_ID, which is what the guard above looks for on the next
                ' click.
                principal_proceed = ComputePrincipalAmount()
                Dim dr As DataRow
                dr = myDataSetTranDet.Tables(0).NewRow
                dr = myDataSetTranDet.Tables(0).NewRow


                dr.Item("idloan") = Loan_ID
                dr.Item("idloan_previous") = Loan_ID
                ' Every header value comes from myDataSetLoan.Tables(0).Rows(0), so the loan must
                ' already be loaded there.
                dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                dr.Item("doc_num_ar") = Nothing
                dr.Item("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
                dr.Item("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                dr.Item("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                dr.Item("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                dr.Item("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
                dr.Item("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")

                dr.Item("debit") = principal_proceed
                dr.Item("debit2") = principal_proceed


                dr.Item("credit") = 0
                dr.Item("credit2") = 0

                myDataSetTranDet.Tables(0).Rows.Add(dr)

                '
                '  GET INTEREST AND SERVICE CODE
                '

                Dim glcodename As New GL_INFO
                ' The loan's own GL gives the interest and service codes; they are copied to
                ' locals because glcodename is reused for each charge below.
                glcodename = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
                Dim interest_code As String = glcodename.interest_code
                Dim service_code As String = glcodename.service_code


                '
                '
                '  COMPUTE FOR THE REST OF THE CHARGES
                '
                '

                Dim StrSearch As String
                Dim terms_applied As Decimal
                Dim principal As Double
                Dim idgl4_analysis As String
                Dim proceed_decimal As Decimal
                Dim idloan_charges_type As String
                Dim computed_amount As Double
                Dim isDebit As Boolean
                Dim interest_rate As Boolean
                Dim net_proceed As Boolean
                Dim gl4_name As String
                Dim row As Integer

                ' The loan's charge type picks which loan_charges rows apply; only rows with
                ' closed = '0' are read.
                idloan_charges_type = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

                StrSearch = "SELECT lc.idgl4, lc.percentage, " & _
                            "lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name " & _
                            "FROM loan_charges lc " & _
                            "LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " & _
                            "WHERE lc.idloan_charges_type=@idloan_charges_type " & _
                            "AND lc.closed='0' "

                cmd.Connection = myConn
                cmd.CommandText = StrSearch
                ' The charge type is bound as a parameter, not pasted into the SQL text.
                cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)


                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt

                    If .Rows.Count > 0 Then

                        terms_applied = 0
                        principal = 0
                        ' Terms and amount come from the saved loan row, not from the text boxes,
                        ' so unsaved edits on screen do not change the charges.
                        terms_applied = myDataSetLoan.Tables(0).Rows(0)("terms")
                        principal = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                        'FOR SERVICE CHARGE AND od int
                        For row = 0 To .Rows.Count - 1

                            computed_amount = Nothing
                            proceed_decimal = Nothing


                            isDebit = Nothing
                            idgl4_analysis = ""
                            interest_rate = Nothing
                            net_proceed = Nothing
                            gl4_name = ""
                            isDebit = dt.Rows(row)("debit")
                            idgl4_analysis = dt.Rows(row)("idgl4")
                            gl4_name = dt.Rows(row)("gl4_name") & ""
                            ' The percent is turned into a fraction rounded to 4 places, e.g. 1.5
                            ' becomes 0.015 and 2.12345 becomes 0.0212.
                            proceed_decimal = Decimal.Round(CDec(dt.Rows(row)("percent")) / 100, 4)


                            ' A default amount is set here: the fraction of the principal, or the
                            ' fixed amount. The branches below may replace it, and a terms_type
                            ' outside DAY, MONTH and YEAR keeps it.
                            If dt.Rows(row)("percentage") Then

                                computed_amount = Math.Round(principal * proceed_decimal, 2)

                            Else 'if amount

                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)

                            End If

                            ' From here on, glcodename describes this charge's GL, whose debit and
                            ' account flags pick the branch.
                            glcodename = GetGLCodeName(idgl4_analysis)

                            If Not IsDBNull(dt.Rows(row)("interest_rate")) Then interest_rate = dt.Rows(row)("interest_rate")
                            If Not IsDBNull(dt.Rows(row)("net_proceed")) Then net_proceed = dt.Rows(row)("net_proceed")
                            ' days_divisor is reset for every charge, so one charge's divisor
                            ' never carries over to the next.
                            days_divisor = 0
                            If Not IsDBNull(dt.Rows(row)("days_divisor")) Then days_divisor = dt.Rows(row)("days_divisor")

                            ' Charges on a debit-type GL may be kept out of the net proceeds
                            ' through net_proceed; the other branch always counts them.
                            If glcodename.debit Then

                                dr = myDataSetTranDet.Tables(0).NewRow
                                dr = myDataSetTranDet.Tables(0).NewRow

                                dr.Item("idloan") = Loan_ID
                                dr.Item("doc_num_ar") = Nothing
                                dr.Item("idgl4") = dt.Rows(row)("idgl4")
                                dr.Item("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                dr.Item("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                dr.Item("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                dr.Item("gl4_code") = glcodename.gl4_code
                                dr.Item("gl4_name") = glcodename.gl4_name

                                'RESTRUCTURING
                                If interest_code <> "" Or service_code <> "" Then

                                    ' A charge matching the loan's interest or service code is
                                    ' tied to this loan through idloan_previous and doc_num_loan.
                                    If idgl4_analysis = interest_code Or idgl4_analysis = service_code Then 'SET TO OB
                                        dr.Item("idloan_previous") = Loan_ID
                                        dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                        If dt.Rows(row)("percentage") Then 'if percentage
                                            ' Percentages are scaled by the term, e.g. 10,000 x
                                            ' 0.015 x (6 / 12) = 75.00 for MONTH; DAY terms divide
                                            ' by 360, and YEAR terms multiply by the term as
                                            ' given.
                                            Select Case terms_type
                                                Case "DAY"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 360), 2)
                                                Case "MONTH"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                Case "YEAR"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                            End Select
                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If

                                    Else 'if not losses and current int, if percentage
                                        If dt.Rows(row)("percentage") Then 'if percentage
                                            Select Case terms_type
                                                Case "DAY"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 360), 2)
                                                Case "MONTH"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                Case "YEAR"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                            End Select
                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If
                                    End If
                                Else 'if not restructred and interest
                                    ' Without interest or service codes on the loan's GL, only
                                    ' charges flagged interest_rate are scaled by the term.
                                    If interest_rate = True Then
                                        If dt.Rows(row)("percentage") Then 'if percentage

                                            Select Case terms_type
                                                Case "DAY"
                                                    ' Outside a restructure, interest is scaled by the
                                                    ' charge's own days_divisor rather than 360. A zero
                                                    ' or missing days_divisor uses the 360-day year.
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                Case "YEAR"
                                                    computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                            End Select

                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If
                                    Else
                                        ' Other percentage charges take a flat share of the
                                        ' principal; fixed-amount charges keep the amount from the
                                        ' default step.
                                        If dt.Rows(row)("percentage") Then computed_amount = Math.Round(principal * proceed_decimal, 2)
                                    End If
                                End If


                                'end set ob

                                If dt.Rows(row)("debit") Then
                                    ' With net_proceed False, only debit2 or credit2 carries the
                                    ' amount; debit and credit stay 0, so RefreshTotals leaves the
                                    ' net proceeds unchanged.
                                    If net_proceed = False Then
                                        dr.Item("debit") = 0
                                        dr.Item("credit") = 0
                                        dr.Item("debit2") = computed_amount
                                        dr.Item("credit2") = 0
                                    Else 'subtract
                                        dr.Item("debit") = computed_amount
                                        dr.Item("credit") = 0
                                        dr.Item("debit2") = computed_amount
                                        dr.Item("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        dr.Item("debit") = 0
                                        dr.Item("credit") = 0
                                        dr.Item("debit2") = 0
                                        dr.Item("credit2") = computed_amount
                                    Else 'subtract
                                        ' With net_proceed True, a credit charge lowers the net
                                        ' proceeds, e.g. a 200.00 fee turns 10,000.00 into
                                        ' 9,800.00.
                                        dr.Item("debit") = 0
                                        dr.Item("credit") = computed_amount
                                        dr.Item("debit2") = 0
                                        dr.Item("credit2") = computed_amount
                                    End If
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(dr)

                                myBindingSourceTranDet.EndEdit()
                                ' Each line is saved as soon as it is added; on the first pass
                                ' this also inserts the principal line.
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Else

                                '
                                '   IF ACCOUNT
                                '
                                Dim arItems As New ACCOUNT_REGISTER_ITEMS

                                ' The client's account register is looked up only for GLs marked
                                ' as accounts; for the others, arItems stays empty.
                                If glcodename.account Then
                                    arItems = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), dt.Rows(row)("idgl4"))
                                End If

                                dr = myDataSetTranDet.Tables(0).NewRow
                                dr = myDataSetTranDet.Tables(0).NewRow

                                dr.Item("idloan") = Loan_ID

                                ' When a register document is found, the line points to it and
                                ' keeps the default amount; no term scaling is applied.
                                If Not arItems.doc_num = Nothing Then
                                    dr.Item("idaccount_register") = arItems.idaccount_register
                                    dr.Item("doc_num_ar") = arItems.doc_num
                                Else

                                    If interest_code <> "" Or service_code <> "" Then

                                        If idgl4_analysis = interest_code Then 'SET TO OB
                                            dr.Item("idloan_previous") = Loan_ID
                                            dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            If dt.Rows(row)("percentage") Then 'if percentage
                                                Select Case terms_type
                                                    Case "DAY"
                                                        computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 360), 2)
                                                    Case "MONTH"
                                                        computed_amount = Math.Round(principal * proceed_decimal * (terms_applied / 12), 2)
                                                    Case "YEAR"
                                                        computed_amount = Math.Round(principal * proceed_decimal * (terms_applied), 2)
                                                End Select
                                            Else 'if amount
                                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                            End If

                                        ElseIf idgl4_analysis = service_code Then

                                            dr.Item("idloan_previous") = Loan_ID
                                            dr.Item("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            If dt.Rows(row)("percentage") Then 'if percentage
                                                Select Case terms_type
                                                    Case "DAY"
                                                        computed_amount = Math.Round(principal * proceed_decimal, 2)
                                                    Case "MONTH"
                                                        computed_amount = Math.Round(principal * proceed_decimal, 2)
                                                    Case "YEAR"
                                                        computed_amount = Math.Round(principal * proceed_decimal, 2)
                                                End Select
                                            Else 'if amount
                                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                            End If

                                        Else 'if not losses and current int, if percentage
                                            If dt.Rows(row)("percentage") Then 'if percentage
                                                computed_amount = Math.Round(principal * proceed_decimal, 2)
                                            Else 'if amount
                                                computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                            End If
                                        End If
                                    Else 'if not restructred and interest
                                        If dt.Rows(row)("percentage") Then 'if percentage
                                            computed_amount = Math.Round(principal * proceed_decimal, 2)
                                        Else 'if amount
                                            computed_amount = Math.Round(CDbl(dt.Rows(row)("amount")), 2)
                                        End If
                                    End If

                                End If

                                dr.Item("idgl4") = dt.Rows(row)("idgl4")
                                dr.Item("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                dr.Item("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                dr.Item("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                dr.Item("gl4_code") = glcodename.gl4_code
                                dr.Item("gl4_name") = glcodename.gl4_name

                                ' For these non-debit GLs, net_proceed is not consulted: debit or
                                ' credit always carries the amount, so the line always enters the
                                ' totals.
                                If dt.Rows(row)("debit") Then
                                    dr.Item("debit") = computed_amount
                                    dr.Item("credit") = 0
                                    dr.Item("debit2") = computed_amount
                                    dr.Item("credit2") = 0
                                Else
                                    dr.Item("debit") = 0
                                    dr.Item("credit") = computed_amount
                                    dr.Item("debit2") = 0
                                    dr.Item("credit2") = computed_amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(dr)

                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If

                        Next row

                    End If

                    ' A last Update saves anything still pending, and MoveLast selects the newest
                    ' line in the grid.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()

                End With

                ' The totals are recomputed from the saved lines, and RefreshLoan runs after them.
                RefreshTotals()
                RefreshLoan()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally also runs after the early Exit Sub branches, so the cursor is always set
            ' back to default.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The saved loan amount is preferred, and the text box is used only when no loan row is
        ' loaded or its amount is null.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Add-on interest is added only for straight add-on loans, e.g. 100,000 plus 6,000 of
        ' interest puts 106,000.00 on the principal line.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        ' The result is rounded to 2 decimals, the same as the charge lines, so RefreshTotals
        ' works with cent amounts.
        Return Math.Round(principal, 2)
    End Function

    ' DateTimePickerDateGranted.Validating: as the document dates of the loan forms (DateValidation)
    Private Sub DateTimePickerDateGranted_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDateGranted.Validating
        ' The picked date is replaced by whatever DateValidation returns for it, before focus
        ' leaves the picker.
        DateTimePickerDateGranted.Value = DateValidation(DateTimePickerDateGranted.Value)
    End Sub

End Class
