' Event handlers and helpers for a loan application form. The form keeps the loan, its
' amortization schedule, co-makers, post-dated checks, Net Proceeds lines and voucher in separate
' DataSets, each with its own BindingSource and MySqlDataAdapter. Most edits change a DataTable
' row, then call EndEdit on the binding source and Update on the adapter at once, and then
' recompute the totals shown. RefreshLoan reloads every table for the current Loan_ID and
' Client_ID and sets the form's state from the loaded loan row, so both ids must be set before it
' runs. The Net Proceeds lines, through their debit2/credit2 copies, feed AddNewCheckVoucher,
' which saves a cash disbursement header and copies each line into its detail. gbAdminStatus and
' AddRight gate most actions, and most changes stop once the loan is posted.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplicationWithShare

    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' Users who are neither admin nor have add rights are turned away without a message.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A posted loan keeps its checks as they are.
    If CheckBoxPosted.Checked Then Exit Sub
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the amortization is the opening balance, not an instalment.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + Val(TextBoxNumberCheckToIssue.Text) Then
      ' For example, a schedule of 13 rows (opening row plus 12 instalments) that already has 10
      ' checks is refused a request for 3 more, since 12 < 13.
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Val gives 0 for empty or non-numeric text, so both are refused here. A fractional count such
    ' as 2.5 passes this test, and CInt below rounds it to 2.
    If TextBoxNumberCheckToIssue.Text = "" OrElse Val(TextBoxNumberCheckToIssue.Text) = 0 Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' The checks already issued cover instalments 1 to count, so new checks start at the next
      ' instalment.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' CInt throws on a non-numeric or oversized check number before any row is added, and
          ' the Catch shows the error.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          ' Every new check takes the bank id held in IDBankPDC at the moment of the click.
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' Example: with 4 existing checks and 3 to issue, counter runs from 5 to 7, taking
          ' schedule rows 5, 6 and 7 and check numbers n, n+1 and n+2.
          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            ' Rows are read by position, so the counter-th row of the loaded schedule gives the
            ' pay order, date and amounts of this check.
            pay_no = .Rows(counter).Item("pay_order")
            check_date = .Rows(counter).Item("date_payment")
            check_amount = .Rows(counter).Item("amount")
            check_amount_pricipal = .Rows(counter).Item("principal")
            check_amount_interest = .Rows(counter).Item("interest")

            With myDataSetPDC.Tables(0)
              Dim myDataRow As DataRow = .NewRow
              myDataRow("pay_no") = pay_no
              myDataRow("idbank") = idbank
              myDataRow("bank_account") = bank_account
              myDataRow("check_date") = check_date
              myDataRow("check_number") = check_number
              myDataRow("check_amount") = check_amount
              myDataRow("principal") = check_amount_pricipal
              myDataRow("interest") = check_amount_interest
              ' Checks added here carry no service fee.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            ' Check numbers run consecutively from the number typed in the box.
            check_number = check_number + 1
          Next
          ' Validate and EndEdit commit any pending grid edit to the table before one Update
          ' writes all the added rows.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          ' After the save the checks are loaded again and the totals are recomputed from them.
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      ' A conversion or database failure is only shown, and rows added to the table before the
      ' failure stay in it.
      MsgBox(ex.Message)
    End Try
  End Sub


    ''' <summary>
    ''' The form's own schedule DataSet object is handed to the import dialog, so the changes the
    ''' dialog makes to those rows are what Update then writes. On OK, the returned per-payment
    ''' amortization, principal and interest and the total loan amount fill the summary boxes.
    ''' </summary>
    Private Sub ButtonCalculateAmort_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort.Click
        ' Import Amortization: the amounts of the schedule created for this loan are replaced by
        ' those of a text file (one tab-separated line per payment), then saved.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The import only replaces the amounts of an existing schedule, so a loan with no
            ' table or no rows is sent to create one first.
            If myDataSetAmortization.Tables.Count = 0 OrElse myDataSetAmortization.Tables(0).Rows.Count = 0 Then
                MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            fImportAmortization.myDataSetAmortization_pass = myDataSetAmortization
            If fImportAmortization.ShowDialog() = DialogResult.OK Then
                ' EndEdit first, so that a row still being edited through the binding source is
                ' included in the Update.
                myBindingSourceAmortization.EndEdit()
                myAdapterAmortization.Update(myDataSetAmortization.Tables(0))
                ' Each returned value is shown with two decimals and the culture's digit grouping.
                TextBoxAmortization.Text = FormatNumber(fImportAmortization.amort_amount_return, 2)
                TextBoxPrincipal.Text = FormatNumber(fImportAmortization.amort_principal_return, 2)
                TextBoxInterest.Text = FormatNumber(fImportAmortization.amort_interest_return, 2)
                TextBoxTotalLoanAmount.Text = FormatNumber(fImportAmortization.total_loan_amount_return, 2)
                RefreshTotals_Amortization()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Once the checks pass, CalculateAmortization builds the schedule with the method chosen by
    ''' the interest buttons. FillData_Amortization then refills the grid's table, and
    ''' RefreshTotals_Amortization sums the refilled rows. Changing this order would total the old
    ''' schedule.
    ''' </summary>
    Private Sub ButtonCalculateAmort2_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort2.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CheckBoxPosted.Checked Then Exit Sub
        ' OrElse keeps CDbl from running on non-numeric text; zero and negative amounts are
        ' refused too.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The number of payments is what is checked, but focus goes to the Terms box, which the
        ' user edits.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub


    ''' <summary>
    ''' IDTran is set by AddNewCheckVoucher once the voucher header is saved, and it is cleared by
    ''' RefreshLoan and on a failed creation. A nonzero value is what blocks a second voucher for
    ''' the loan.
    ''' </summary>
    Private Sub ButtonCheckVoucher_Click(sender As Object, e As EventArgs) Handles ButtonCheckVoucher.Click
        ' Creates the voucher that releases the loan from its Net Proceeds lines (once per loan).
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' Bank and Check Number work here on a posted loan only, which takes its voucher with the check.
        If CheckBoxPosted.Checked And IDCheck = 0 Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The wait cursor is put back by the Finally of AddNewCheckVoucher.
        Me.Cursor = Cursors.WaitCursor
        AddNewCheckVoucher()
        ' With a bank and a check picked, the check pays the net proceeds and balances the voucher.
        If IDBank > 0 And IDCheck > 0 Then AddCheckItem()
        ' If AddNewCheckVoucher returned without saving a header (no number picked or available),
        ' IDTran is still 0 here.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonCreditAccount.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonCreditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreditAccount.Click
        ' Adds a zero-amount Net Proceeds line for an account the user picks. Its amount is typed
        ' afterwards in the grid.
        Add_CreditAccount_NetProceed()
    End Sub


    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' There is nothing to delete when the table is missing or empty.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                ' Rows already marked Deleted are left as they are.
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            ' One Update sends the deletions of all the marked rows.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            ' With every line gone, the totals and net proceeds show 0.00.
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteItemCheck.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonDeleteItemCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItemCheck.Click
        DeleteItemCheck()
    End Sub


    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        F1Help()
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
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' Principal_return is converted with CDbl and rounded to cents. A non-numeric
                ' value throws here, and the Catch shows it before any row is added.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                ' idloan_previous and doc_num_loan mark this as a previous-loan line.
                ' AddNewCheckVoucher uses them to link the voucher line to that loan through
                ' TrandetLoanAdd.
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                row("debit") = 0
                ' As a credit, the line lowers the net proceeds (debit less credit). For example,
                ' 50,000.00 debit and a 12,345.67 payoff leave 37,654.33.
                row("credit") = amount
                ' debit2/credit2 are the copies the voucher reads, so they start equal to the
                ' shown amounts.
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonPrintLoan.Click: as in frmLoanApplicationStraight2New
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Not (A Or B) is the same rights test as in the other handlers.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        ' The loan and client ids are passed as they stand, and the dialog prints from them.
        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        fPrintingLoanApplication.doc_date_pass = GetServerDate()
        fPrintingLoanApplication.ShowDialog()
    End Sub


    Private Sub ButtonPrintStatement_Click(sender As Object, e As EventArgs) Handles ButtonPrintStatement.Click
        ' The statement of account of the loan's client.
        If Client_ID <= 0 Then
            MsgBox("Please select the client first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A statement form that was closed is disposed, so a new one is made when the field is
        ' empty or disposed; otherwise the same instance is shown again.
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        fReportClientStatement.idclient_pass = Client_ID
        ' Client code and name are taken from the boxes as they read at the click.
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        fReportClientStatement.ShowDialog()
    End Sub


    Private Sub ButtonPromissory_Click(sender As Object, e As EventArgs) Handles ButtonPromissory.Click
        ' The promissory note of the saved loan, as the loan application is printed.
        If gbAdminStatus Or AddRight = True Then
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The same loan and client ids and server date are passed as for the loan application
            ' printout.
            fPrintingPromissoryNote.idloan_pass = Loan_ID
            fPrintingPromissoryNote.idclient_pass = Client_ID
            fPrintingPromissoryNote.doc_date_pass = GetServerDate()
            fPrintingPromissoryNote.ShowDialog()
        End If
    End Sub

    ' ButtonRefresh.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click

        ' Loan_ID 0 means no loan is loaded, so there is nothing to reload.
        If Loan_ID = 0 Then Exit Sub
        RefreshLoan()
        MsgBox("Refresh successful.", MsgBoxStyle.Information)

    End Sub

    ' ButtonSearch.Click: as in frmLoanApplicationStraight2New
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

        ' The dialog returns both ids, and they are set before RefreshLoan, which loads by them.
        If fSelectLoanAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' DoEvents lets the form repaint after the dialog closes, before the reload starts.
            Application.DoEvents()

            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()

        End If

    End Sub


    Private Sub ButtonSelectDocNumber_Click(sender As Object, e As EventArgs) Handles ButtonSelectDocNumber.Click
        ' Create Voucher on an unused CV number the user picks, rather than the next one.
        SelectCVNumber = True
        ' All of Create Voucher's checks apply unchanged; only the way the number is obtained
        ' differs.
        ButtonCheckVoucher_Click(sender, e)
        SelectCVNumber = False
    End Sub

    ' Set while Create Selected CV Number runs: AddNewCheckVoucher asks for the voucher's number.
    Dim SelectCVNumber As Boolean = False

    ' CheckBoxDeleteMultiSelect.CheckedChanged: as in frmLoanApplication_ZALVATIA2
    Private Sub CheckBoxDeleteMultiSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxDeleteMultiSelect.CheckedChanged
        ' Full-row selection fills SelectedRows, which DeleteItemCheck removes in multi-select
        ' mode. Cell selection leaves it to remove the current row only.
        If CheckBoxDeleteMultiSelect.Checked = True Then
            With DataGridViewPDC
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With
        Else
            With DataGridViewPDC
                .SelectionMode = DataGridViewSelectionMode.CellSelect
            End With
        End If
    End Sub


    Private Sub ComboBoxChargesType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChargesType1.SelectedIndexChanged
        ' A charge type the user picks brings its interest rate, terms and service rate; while the
        ' list is being bound (not focused) the loading code calls Enter_InterestRate itself.
        If Not ComboBoxChargesType1.Focused Then Exit Sub
        ' A DataRowView value means the list's value member is not yet in effect. Only a plain id
        ' is passed on, as text.
        If ComboBoxChargesType1.SelectedValue Is Nothing OrElse TypeOf ComboBoxChargesType1.SelectedValue Is DataRowView Then Exit Sub
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue.ToString)
    End Sub

    ' ComboBoxLoanType.SelectedIndexChanged: as in frmLoanApplicationStraight2New
    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' Nothing happens until loaded_data is set, so binding the list while loading does not
            ' reset the rates.
            If Not loaded_data Then
                Exit Sub
            End If

            ' The charge types of the new loan type are loaded and both rates are set to 0. The
            ' user then picks a charge type to bring new rates. Setting the boxes fires their
            ' TextChanged handlers, which show 0.0000 when decimal_point is False.
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' DataGridViewCoMaker.CellValidated: as in frmLoanApplicationStraight2New
    Private Sub DataGridViewCoMaker_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCoMaker.CellValidated
        Try
            ' Each validated cell saves the co-maker table at once; when nothing changed, Update
            ' has nothing to write.
            myBindingSourceComaker.EndEdit()
            myAdapterComaker.Update(myDataSetComaker.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' DataGridViewCoMaker.GotFocus: as in frmLoanApplicationStraight2New
    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus

    End Sub

    ' DataGridViewCoMaker.LostFocus: as in frmLoanApplicationStraight2New
    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus

    End Sub

    ' DataGridViewPDC.KeyDown: as in frmLoanApplication_ZALVATIA2
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        ' On a posted loan the key is left to the grid's default handling.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        Select Case e.KeyCode
            Case Keys.Enter
                With Me.DataGridViewPDC
                    Dim drv As DataGridViewRow = .CurrentRow
                    ' Enter acts only when the bank name cell is the selected one; in other cells
                    ' it is just swallowed.
                    If drv.Cells("bankname").Selected = True Then
                        If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Application.DoEvents()

                            With myDataSetPDC.Tables(0)
                                ' The selected row's own DataRow, whether the grid is sorted or not.
                                CType(myBindingSourcePDC.Current, DataRowView).Row("idbank") = fSelectBankPDC.Idbank_return
                                CType(myBindingSourcePDC.Current, DataRowView).Row("bankname") = fSelectBankPDC.bankname_return
                            End With

                            ' The two new values are committed and saved straight away.
                            Me.Validate()
                            myBindingSourcePDC.EndEdit()
                            myAdapterPDC.Update(myDataSetPDC.Tables(0))
                        End If
                    End If
                End With
                ' Suppressing Enter keeps the grid from moving down a row, for every cell of this
                ' grid.
                e.SuppressKeyPress = True

        End Select
    End Sub

    ' RadioButtonDiminishing.CheckedChanged: as in frmLoanApplicationStraight2New
    Private Sub RadioButtonDiminishing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDiminishing.CheckedChanged
        ' When diminishing is cleared, straight add-on is forced and deducted-in-advance is
        ' cleared. A user who wants deducted must pick it again afterwards.
        If RadioButtonDiminishing.Checked = True Then
            RadioButtonAddOn1.Checked = False
            RadioButtonDeductedInAdvance1.Checked = False
            CheckBoxDeclining.Checked = False
            ' Declining is offered only with diminishing interest, and it is unticked whenever
            ' this mode changes, so it has to be ticked again each time.
            CheckBoxDeclining.Enabled = True
            RadioButtonStraight.Checked = False
        Else
            RadioButtonAddOn1.Checked = True
            RadioButtonDeductedInAdvance1.Checked = False
            RadioButtonStraight.Checked = True
            CheckBoxDeclining.Checked = False
            CheckBoxDeclining.Enabled = False
        End If
    End Sub


    Private Sub RadioButtonDiminishing_Click(sender As Object, e As EventArgs) Handles RadioButtonDiminishing.Click
        ' Diminishing interest is paid on the balance, so neither add-on nor deducted applies.
        RadioButtonStraight.Checked = False
        RadioButtonAddOn1.Checked = False
        RadioButtonDeductedInAdvance1.Checked = False
        ' Declining can now be ticked; the CheckedChanged handler also enables it.
        CheckBoxDeclining.Enabled = True
    End Sub


    Private Sub RadioButtonPayroll_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPayroll.CheckedChanged
        ' Payroll deduction or post-dated checks: the PDC tab is only for loans paid by PDC.
        TabPagePDC.Enabled = Not RadioButtonPayroll.Checked
    End Sub


    Private Sub RadioButtonStraight_Click(sender As Object, e As EventArgs) Handles RadioButtonStraight.Click
        ' Straight interest: add-on by default, and no declining schedule.
        RadioButtonDiminishing.Checked = False
        CheckBoxDeclining.Checked = False
        CheckBoxDeclining.Enabled = False
        ' If deducted-in-advance is already chosen it is kept; otherwise add-on is chosen.
        If Not RadioButtonDeductedInAdvance1.Checked Then RadioButtonAddOn1.Checked = True
    End Sub

    ' TextBox1stHalf.KeyPress: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBox1stHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1stHalf.KeyPress
        ' Assigning an empty string to KeyChar turns it into Chr(0), which the box does not
        ' insert, so only digits and Backspace get through.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBox1stHalf.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If

        If TextBox1stHalf.Text <> "" Then
            TextBox1stHalf.Text = FormatNumber(CDbl(TextBox1stHalf.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    ' TextBox1stHalf.Validating: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBox1stHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1stHalf.Validating
        ' Empty or non-numeric text keeps the focus in the box.
        If TextBox1stHalf.Text Is Nothing OrElse Not IsNumeric(TextBox1stHalf.Text) Then
            e.Cancel = True
            Exit Sub
        End If

        Dim paymentDay As Integer = 0
        paymentDay = CInt(TextBox1stHalf.Text)
        ' The first-half day must be 1 to 28, which exists in every month, February included; 29
        ' is refused.
        If Not (paymentDay >= 1 And paymentDay <= 28) Then e.Cancel = True

    End Sub

    ' TextBox2ndHalf.KeyPress: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBox2ndHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2ndHalf.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBox2ndHalf.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If

        If TextBox2ndHalf.Text <> "" Then
            TextBox2ndHalf.Text = FormatNumber(CDbl(TextBox2ndHalf.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    ' TextBox2ndHalf.Validating: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBox2ndHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox2ndHalf.Validating
        If TextBox2ndHalf.Text Is Nothing OrElse Not IsNumeric(TextBox2ndHalf.Text) Then
            e.Cancel = True
            Exit Sub
        End If

        Dim paymentDay As Integer = 0
        paymentDay = CInt(TextBox2ndHalf.Text)
        ' The second-half day must be 1 to 31; for example, 30 is accepted and 32 keeps the focus
        ' here.
        If Not (paymentDay >= 1 And paymentDay <= 31) Then e.Cancel = True
    End Sub


    Private Sub TextBoxInterestForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' e.Handled drops every other key, letters and a second point included. Control keys such
        ' as Backspace and the paste shortcut already passed above.
        If e.KeyChar = "."c AndAlso Not TextBoxInterestForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' TextBoxInterestRate.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.LostFocus
    ' The rate is shown with four decimals; for example, 2.5 becomes 2.5000.
    If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxInterestRate.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.TextChanged
    Try
      If Len(TextBoxInterestRate.Text) > 0 Then
        ' decimal_point (set from the caret position in TextBoxServiceFeeFixAmt's KeyPress) stops
        ' reformatting while digits are typed after the point.
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' The caret goes just before the point: for example, "1234" becomes "1,234.0000" (length
          ' 10), and the caret lands at 10 - 5 = 5.
          TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - (intPosition + 1)
          TextBoxInterestRate.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      ' A CDbl failure on text that is not a number is shown, and the text stays as typed.
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

    ' TextBoxInterestRate.Validating: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxInterestRate.Validating
    ' An empty rate keeps the focus in the box.
    If TextBoxInterestRate.Text = "" Then
      e.Cancel = True
    End If
  End Sub

    ' TextBoxLoanAmount.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.LostFocus
    ' The amount is shown with two decimals and grouping; for example, 50000 becomes 50,000.00.
    If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxLoanAmount.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.TextChanged
    Try
      If Len(TextBoxLoanAmount.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' Example: "50000" becomes "50,000.00" (length 9), and the caret lands at 9 - 3 = 6,
          ' just before the point.
          TextBoxLoanAmount.SelectionStart = TextBoxLoanAmount.Text.Length - (intPosition + 1)
          TextBoxLoanAmount.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

    ' TextBoxLoanAmount.Validating: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxLoanAmount.Validating
    ' An empty loan amount keeps the focus in the box.
    If TextBoxLoanAmount.Text = "" Then
      e.Cancel = True
    End If
  End Sub

    ' TextBoxNumberCheckToIssue.KeyPress: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        ' Unlike the payment-day boxes, the point (46) passes the first test here, so the
        ' single-point rule below applies.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then

            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) <> 0 Then

                e.KeyChar = ""

            End If
        End If
    End Sub

    ' TextBoxNumberCheckToIssue.Validating: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        ' An empty count keeps the focus in the box.
        If TextBoxNumberCheckToIssue.Text = "" Then
            e.Cancel = True
        End If
    End Sub


    Private Sub TextBoxPaySlipdeduction_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPaySlipdeduction.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not TextBoxPaySlipdeduction.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxPaySlipdeduction_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxPaySlipdeduction.Validating
        ' An amount: empty means zero, anything else must be a number; shown with 2 decimals.
        If Trim(TextBoxPaySlipdeduction.Text) = "" Then TextBoxPaySlipdeduction.Text = "0"
        If Not IsNumeric(TextBoxPaySlipdeduction.Text) Then
            MsgBox("Please enter a number.", MsgBoxStyle.Information, Me.Text)
            e.Cancel = True
            Exit Sub
        End If
        ' A valid entry is rewritten with two decimals and grouping; for example, 1500 becomes
        ' 1,500.00.
        TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub


    Private Sub TextBoxPrincipalForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxPrincipalForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not TextBoxPrincipalForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    Private Sub TextBoxSalary_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxSalary.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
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
        TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub


    Private Sub TextBoxSavings_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxSavings.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not TextBoxSavings.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' TextBoxServiceFeeFixAmt.KeyPress: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeFixAmt.KeyPress
    Try
      If (Not (Char.IsNumber(e.KeyChar))) And (Not (Asc(e.KeyChar) = 8)) And (Not (Asc(e.KeyChar) = 46)) Then
        ' ChrW(0) stands in for the key, so the box inserts nothing.
        e.KeyChar = ChrW(0)
      End If
      If Asc(e.KeyChar) = 46 Then
        'allow only 1 decimal point
        If InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text) <> 0 Then
          e.KeyChar = ChrW(0)
        End If

        'must supply the following decimal number
        Dim max_float As Integer = 2
        'do not accept decimal point when already format
        'has a decimal point and must have a max of numbers
        'if it already is
        If InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text) <> 0 And TextBoxServiceFeeFixAmt.Text.Length > max_float Then
          ' With a point already present and more than two characters, the last two are selected
          ' so the next digits overwrite them. For example, "150.00" selects the "00" from
          ' position 4.
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - max_float
          TextBoxServiceFeeFixAmt.SelectionLength = max_float
        End If
      End If

      ' InStr is 1-based and gives 0 when there is no point, while SelectionStart is 0-based and
      ' read before the key goes in. With "150.00", a caret at 3 (before the point) gives False
      ' and a caret at 4 (after it) gives True. With no point at all, the result is always True.
      Dim index, position As Integer
      index = InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text)
      position = TextBoxServiceFeeFixAmt.SelectionStart
      If position < index Then
        decimal_point = False
      Else
        decimal_point = True
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

    ' TextBoxServiceFeeFixAmt.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.LostFocus
    If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxServiceFeeFixAmt.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.TextChanged
    Try
      If Len(TextBoxServiceFeeFixAmt.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          ' Example: "150" becomes "150.00" (length 6), and the caret lands at 6 - 3 = 3, before
          ' the point.
          TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - (intPosition + 1)
          TextBoxServiceFeeFixAmt.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

    ' TextBoxServiceFeeFixAmt.Validating: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxServiceFeeFixAmt.Validating
    ' An empty fixed service fee keeps the focus in the box.
    If TextBoxServiceFeeFixAmt.Text = "" Then
      e.Cancel = True
    End If
  End Sub

    ' TextBoxServiceFeeRate.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeRate.LostFocus
    ' The service rate is shown with four decimals, like the interest rate.
    If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxServiceFeeRate.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeRate.TextChanged
    'Formats the TextBox while you type
    Try
      If Len(TextBoxServiceFeeRate.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - (intPosition + 1)
          TextBoxServiceFeeRate.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

    ' TextBoxServiceFeeRate.Validating: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeRate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxServiceFeeRate.Validating
    Try
      Dim amount As Double
      Dim total_amount As Double = 0
      Dim total_interest_rate As Double = 0
      ' The fee is the loan amount times the rate over 100, rounded to cents. For example,
      ' 50,000.00 at 2.5 gives 1,250.00, which is written to the fixed-amount box.
      total_interest_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
      amount = CDbl(TextBoxLoanAmount.Text)
      total_amount = Math.Round(amount * total_interest_rate, 2)
      TextBoxServiceFeeFixAmt.Text = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
    Catch ex As Exception
      ' Empty or non-numeric boxes make CDbl throw. The error is shown, but validation is not
      ' cancelled, so the focus still moves on.
      MsgBox(ex.Message)
    End Try
  End Sub


    Private Sub TextBoxShare_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxShare.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not TextBoxShare.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' ToolStripButtonAddComaker.Click: as in frmLoanApplicationStraight2New
    Private Sub ToolStripButtonAddComaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        AddNewRecord_Comaker()
    End Sub

    ' ToolStripButtonDelete.Click: as in frmLoanApplicationStraight2New
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Deleting a co-maker is for admins only; AddRight is not enough here.
            If gbAdminStatus = False Then
                Exit Sub
            End If
            Dim ans As Integer
            ans = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = MsgBoxResult.Yes Then

                ' RemoveCurrent marks the current co-maker row, and the Update that follows sends
                ' its deletion.
                myBindingSourceComaker.RemoveCurrent()

                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        ' An amount typed on a Net Proceeds line is saved at once and the totals shown again; its
        ' hidden copy (debit2/credit2), which the voucher takes, follows it.
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            Dim col As String = dgvTranDet.Columns(e.ColumnIndex).Name
            ' Only the debit and credit columns are handled; edits elsewhere are not saved here.
            If col <> "debit" And col <> "credit" Then Exit Sub
            ' An emptied amount becomes 0, so neither the totals nor the hidden copy see DBNull.
            If IsDBNull(dgvTranDet.Rows(e.RowIndex).Cells(col).Value) OrElse dgvTranDet.Rows(e.RowIndex).Cells(col).Value Is Nothing Then
                dgvTranDet.Rows(e.RowIndex).Cells(col).Value = 0
            End If
            ' Appending "2" to the column name gives debit2 or credit2. For example, typing 1,000
            ' as credit also sets credit2 to 1,000.
            dgvTranDet.Rows(e.RowIndex).Cells(col & "2").Value = dgvTranDet.Rows(e.RowIndex).Cells(col).Value
            myBindingSourceTranDet.EndEdit()
            ' The line is written as soon as the edit ends.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub dgvTranDet_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        ' Debit and credit cells take amounts only.
        RemoveHandler e.Control.KeyPress, AddressOf dgvTranDet_AmountKeyPress
        Dim col As String = dgvTranDet.Columns(dgvTranDet.CurrentCell.ColumnIndex).Name
        If col = "debit" Or col = "credit" Then
            AddHandler e.Control.KeyPress, AddressOf dgvTranDet_AmountKeyPress
        End If
    End Sub

    Private Sub dgvTranDet_AmountKeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' The sender is the editing control, so its current text decides whether a point is still
        ' allowed.
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' RefreshLoan: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.CoMakerAndSearch.vb)
    Private Sub RefreshLoan()


        ' Voucher and check state from the previous loan is cleared. IDTran is set again below
        ' only if the loaded row has an idtran.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""

        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""

        ' FillDataLoan must leave a loan row 0, because every later read of the loan (charge type,
        ' flags, rates, idtran) takes it from there.
        FillDataLoan()

        FillData_Amortization()

        FillData_Comaker()

        FillData_TranDet(CInt(Loan_ID))

        FillData_PDC()

        ' The charge types of the loaded loan type are listed first, and then the saved charge
        ' type is selected. Because the list is not focused, its SelectedIndexChanged handler
        ' leaves the rates alone.
        FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
        ComboBoxChargesType1.SelectedValue = myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type")

        ' A true addon flag means add-on interest; otherwise the interest is deducted in advance.
        If myDataSetLoan.Tables(0).Rows(0).Item("addon") Then
            RadioButtonAddOn1.Checked = True
        Else
            RadioButtonDeductedInAdvance1.Checked = True
        End If

        CheckBoxServiceFeeAddOn.Checked = myDataSetLoan.Tables(0).Rows(0).Item("service_add_on")
        CheckBoxServiceFeeAmortize.Checked = myDataSetLoan.Tables(0).Rows(0).Item("service_amortize")
        CheckBoxDeclining.Checked = myDataSetLoan.Tables(0).Rows(0).Item("declining")

        ' The saved values are assigned as they come from the row, and Format_TextBox runs once
        ' all of them are set.
        TextBoxTerms.Text = myDataSetLoan.Tables(0).Rows(0).Item("Terms")
        TextBoxNumberPayment.Text = myDataSetLoan.Tables(0).Rows(0).Item("numberpayment")
        TextBoxInterestRate.Text = myDataSetLoan.Tables(0).Rows(0).Item("interest_rate")
        TextBoxServiceFeeRate.Text = myDataSetLoan.Tables(0).Rows(0).Item("service_rate")
        TextBoxServiceFeeFixAmt.Text = myDataSetLoan.Tables(0).Rows(0).Item("service_amount")
        Format_TextBox()


        ' A posted loan has its editing buttons turned off.
        If CheckBoxPosted.Checked Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If

        ' Closed and cancelled show in red, posted and released in green, and each falls back to
        ' black when unticked.
        If CheckBoxClosed.Checked Then
            CheckBoxClosed.ForeColor = Color.Red
        Else
            CheckBoxClosed.ForeColor = Color.Black
        End If

        If CheckBoxPosted.Checked Then
            CheckBoxPosted.ForeColor = Color.Green
        Else
            CheckBoxPosted.ForeColor = Color.Black
        End If

        If CheckBoxReleased.Checked Then
            CheckBoxReleased.ForeColor = Color.Green
        Else
            CheckBoxReleased.ForeColor = Color.Black
        End If

        If CheckBoxCancelled.Checked Then
            CheckBoxCancelled.ForeColor = Color.Red
        Else
            CheckBoxCancelled.ForeColor = Color.Black
        End If

        ' The totals and the bank-wide payment come last, because they read the tables and boxes
        ' filled above.
        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()

        ' A null idtran means no voucher has been created for this loan yet.
        If Not IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idtran")) Then


            IDTran = CInt(myDataSetLoan.Tables(0).Rows(0).Item("idtran"))

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)

            FillData_Tran()

        End If

        ' The interest options are kept as they stand after loading.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' The document date can be edited only in gbInitial_Mode.
        If Not gbInitial_Mode Then
            DateTimePickerDocDate.Enabled = False
        Else
            DateTimePickerDocDate.Enabled = True
        End If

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
                ' Deleted rows are skipped, because their current values cannot be read. Null
                ' amounts count as zero.
                If row.RowState = DataRowState.Deleted Then Continue For
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        ' Each total is rounded to cents before subtracting. For example, a debit of 50,000.00 and
        ' credits of 1,250.00 and 500.00 give net proceeds of 48,250.00.
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
    End Sub

    ' TableLayout_Enable: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.CoMakerAndSearch.vb)
    Private Sub TableLayout_Enable()

        ' ButtonStartingNumber and ButtonAdd are turned on here, but TableLayout_Disable does not
        ' turn them off.
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True

        ButtonSave.Enabled = True

        ButtonDelete.Enabled = True

        ButtonSearch.Enabled = True

        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
        ButtonCalculateAmort.Enabled = True
        ButtonRefresh.Enabled = True

    End Sub

    ' F1Help: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.HalfMonthPaymentDays.vb)
    Private Sub F1Help()
        Try
            Dim child As frmHelp
            ' An open help child with this exact title is brought forward instead of opening a
            ' second one.
            For Each ChildForm As Form In MDIParent1.MdiChildren
                If ChildForm.Text = "Help - Loan Application" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            child = New frmHelp
            ' The page is a file under the application's startup folder.
            child.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Loan Application.html"
            child.Text = "Help - Loan Application"
            child.MdiParent = MDIParent1
            child.Show()
            child.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ReleaseLoan: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.DecliningAmortization.vb)
    Private Sub ReleaseLoan()

        ' A posted loan cannot change its release state.
        If CheckBoxPosted.Checked Then Exit Sub
        Try
            ' The action toggles: a released loan is offered un-release, and an unreleased one is
            ' offered release.
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to RELEASED this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton1, MsgBoxStyle), Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxReleased.Checked = True
                    If SaveDataTable() Then
                        Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is restored on every path, including the early exit after un-release.
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' The schedule of one loan (@idloan) with the share and savings parts this form adds to each
    ''' payment; edits are written back to amort.
    ''' </summary>
    Private Function CreateAdapterCommands_Amortization_WithShare() As MySqlDataAdapter
        Dim myadapter As New MySqlDataAdapter
        Dim cmd As MySqlCommand

        ' service_balance and loan_balance are read here, but the insert and update commands never
        ' write them.
        cmd = New MySqlCommand("SELECT idamort, idproject, idloan, pay_order, date_payment, principal, interest, service, share_amort, savings_amort, amount, total_amort, balance, service_balance, loan_balance FROM amort WHERE idloan=@idloan ORDER BY pay_order", myConn)
        ' @idloan is added without a value, so it must be set on the SelectCommand before each
        ' Fill.
        cmd.Parameters.Add("@idloan", MySqlDbType.Int32)
        myadapter.SelectCommand = cmd

        cmd = New MySqlCommand("INSERT INTO amort(idproject, idloan, pay_order, date_payment, principal, interest, service, share_amort, savings_amort, amount, total_amort, balance) VALUES(@idproject, @idloan, @pay_order, @date_payment, @principal, @interest, @service, @share_amort, @savings_amort, @amount, @total_amort, @balance)", myConn)
        For Each c As String In New String() {"idproject", "idloan", "pay_order", "date_payment", "principal", "interest", "service", "share_amort", "savings_amort", "amount", "total_amort", "balance"}
            ' The source column binds each parameter to the row column of the same name, so Update
            ' takes its values from each DataRow; size 0 leaves the size to the provider.
            cmd.Parameters.Add("@" & c, AmortColumnType(c), 0, c)
        Next
        myadapter.InsertCommand = cmd

        ' Rows are matched by idamort, and idproject, idloan and pay_order are not changed by an
        ' update.
        cmd = New MySqlCommand("UPDATE amort SET date_payment=@date_payment, principal=@principal, interest=@interest, service=@service, share_amort=@share_amort, savings_amort=@savings_amort, amount=@amount, total_amort=@total_amort, balance=@balance WHERE idamort=@idamort", myConn)
        For Each c As String In New String() {"date_payment", "principal", "interest", "service", "share_amort", "savings_amort", "amount", "total_amort", "balance", "idamort"}
            cmd.Parameters.Add("@" & c, AmortColumnType(c), 0, c)
        Next
        myadapter.UpdateCommand = cmd

        cmd = New MySqlCommand("DELETE FROM amort WHERE idamort=@idamort", myConn)
        cmd.Parameters.Add("@idamort", MySqlDbType.Int32, 0, "idamort")
        myadapter.DeleteCommand = cmd
        Return myadapter
    End Function

    ' The parameter type of an amort column: ids and pay order whole numbers, the date a date,
    ' the amounts decimals.
    Private Function AmortColumnType(ByVal column As String) As MySqlDbType
        ' For example, "pay_order" maps to Int32 and "share_amort" to Decimal; any name not
        ' listed, a misspelled one included, maps to Decimal.
        Select Case column
            Case "idamort", "idproject", "idloan", "pay_order"
                Return MySqlDbType.Int32
            Case "date_payment"
                Return MySqlDbType.Date
            Case Else
                Return MySqlDbType.Decimal
        End Select
    End Function

    ' TableLayout_Disable: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.CoMakerAndSearch.vb)
    Private Sub TableLayout_Disable()

        ButtonSelectClient.Enabled = False

        BindingNavigatorComaker.Enabled = False

        ButtonSave.Enabled = False

        ButtonDelete.Enabled = False

        ButtonSearch.Enabled = True

        ButtonCalculateAmort.Enabled = False

        ButtonRefresh.Enabled = False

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
    ''' A payment edited on the schedule: its total is the amortization (amount) plus the share and
    ''' savings parts, as the schedule routines write it, and the tab's totals follow.
    ''' </summary>
    Private Sub DataGridViewAmortization_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAmortization.CellEndEdit
        Dim row As DataGridViewRow = DataGridViewAmortization.Rows(e.RowIndex)
        Dim amount As Double = 0, share As Double = 0, savings As Double = 0
        ' Empty or non-numeric cells count as 0. For example, an amount of 1,250.00, a share of
        ' 100.00 and savings of 50.00 give a total of 1,400.00.
        If IsNumeric(row.Cells("amount").Value) Then amount = CDbl(row.Cells("amount").Value)
        If IsNumeric(row.Cells("share_amort").Value) Then share = CDbl(row.Cells("share_amort").Value)
        If IsNumeric(row.Cells("savings_amort").Value) Then savings = CDbl(row.Cells("savings_amort").Value)
        ' This runs for every edited cell and only changes the grid row; nothing is saved here.
        row.Cells("total_amort").Value = Math.Round(amount + share + savings, 2)
        RefreshTotals_Amortization()
    End Sub


    ''' <summary>True when the loan already has a schedule (rows in amort).</summary>
    Private Function Check_AmortizationExist() As Boolean
        ' pay_order > 0 leaves the opening row out, so a schedule with only that row counts as
        ' none.
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM amort WHERE idloan=@idloan AND pay_order > 0", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function


    ''' <summary>
    ''' Add-on interest of the whole loan: amount x rate x term. The rate is per year when the loan
    ''' type's interest is "YEAR" (MONTH terms count as months / 12 of a year, DAY terms over a
    ''' 360-day year, as in the amortization routines), else per term unit.
    ''' </summary>
    Private Function Compute_TotalInterest() As Double
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        ' Blank or non-numeric boxes count as 0, which makes the interest 0.
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' Example: 100,000 at 12% YEAR over 6 MONTH terms gives 100,000 × 0.12 × 0.5 = 6,000.00,
        ' and 90 DAY terms count as 0.25 of a year. With any other interest type, the terms stay
        ' as typed, so 2% over 6 terms on 100,000 gives 12,000.00.
        If interest_type = "YEAR" Then
            Select Case terms_type
                Case "MONTH"
                    terms = terms / 12
                Case "DAY"
                    terms = terms / 360
            End Select
        End If
        Return Math.Round(loan * rate * terms, 2)
    End Function


    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The saved loan_amount is preferred, and the box is used only when there is no loan row
        ' or the amount is null.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Only straight add-on adds interest. For example, 100,000 with 6,000 of add-on interest
        ' debits 106,000.00.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        Return Math.Round(principal, 2)
    End Function


    ''' <summary>
    ''' Builds the schedule the loan asks for: straight (add-on or deducted interest), or
    ''' diminishing, where the Declining box picks the declining-balance schedule.
    ''' </summary>
    Private Sub CalculateAmortization()
        ' The choice rests only on the Diminishing button; the Declining box is not read here.
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight_ORIG2()
        End If
    End Sub

    ' Add_CreditAccount_NetProceed: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.CoMakerAndSearch.vb)
    Private Sub Add_CreditAccount_NetProceed()

        Try

            ' Posted or released loans take no new Net Proceeds lines.
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If CheckBoxReleased.Checked = True Then
                Exit Sub
            End If

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                Dim myRow As DataRow
                ' The line starts with zero debit, credit and copies, so the totals do not move
                ' until an amount is typed. dgvTranDet_CellEndEdit then saves it.
                myRow = myDataSetTranDet.Tables(0).NewRow

                myRow("idloan") = Loan_ID
                myRow("doc_num_ar") = fSelectAccountRegister.doc_num_return
                ' idaccount_register and doc_num_ar mark an account-register line.
                ' AddNewCheckVoucher links its voucher line through TrandetAccountAdd.
                myRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                myRow("idclient") = fSelectAccountRegister.idclient_return
                myRow("client_code") = fSelectAccountRegister.client_code_return
                myRow("account_name") = fSelectAccountRegister.client_name_return

                myRow("idgl4") = fSelectAccountRegister.Idgl4_return
                myRow("gl4_name") = fSelectAccountRegister.gl4_name_return


                myRow("debit") = 0
                myRow("credit") = 0

                myRow("debit2") = 0
                myRow("credit2") = 0


                myDataSetTranDet.Tables(0).Rows.Add(myRow)

                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myBindingSourceTranDet.MoveLast()


                dgvTranDet.Focus()
                ' The lines are loaded again from the database after the save.
                FillData_TranDet(Loan_ID)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ' DeleteItemCheck: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.HalfMonthPaymentDays.vb)
    Private Sub DeleteItemCheck()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' With no checks there is nothing to delete.
            If myDataSetPDC.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item(s)?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' In multi-select mode the rows picked in the grid are removed; otherwise only the
                ' current one. Either way, one Update saves the deletions.
                If Me.CheckBoxDeleteMultiSelect.Checked Then
                    If Me.DataGridViewPDC.SelectedRows.Count > 0 Then
                        For Each row As DataGridViewRow In DataGridViewPDC.SelectedRows
                            myBindingSourcePDC.Position = row.Index
                            myBindingSourcePDC.RemoveCurrent()
                        Next
                        myBindingSourcePDC.EndEdit()
                        myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    End If
                Else
                    myBindingSourcePDC.RemoveCurrent()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' AddNewRecord_Comaker: as in frmLoanApplicationStraight2New (frmLoanApplicationStraight2New.CoMakerAndSearch.vb)
    Private Sub AddNewRecord_Comaker()

        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The same account dialog as for Net Proceeds is used, and the co-maker starts with
            ' amount 0, typed afterwards in the grid.
            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                Dim myRow As DataRow
                myRow = myDataSetComaker.Tables(0).NewRow

                myRow("idloan") = Loan_ID
                myRow("doc_num") = fSelectAccountRegister.doc_num_return
                myRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                myRow("idclient") = fSelectAccountRegister.idclient_return
                myRow("client_code") = fSelectAccountRegister.client_code_return
                myRow("account_name") = fSelectAccountRegister.client_name_return

                myRow("idgl4") = fSelectAccountRegister.Idgl4_return
                myRow("gl4_name") = fSelectAccountRegister.gl4_name_return

                myRow("amount") = 0


                myDataSetComaker.Tables(0).Rows.Add(myRow)

                myBindingSourceComaker.EndEdit()
                myAdapterComaker.Update(myDataSetComaker.Tables(0))

                ' The table is reloaded before MoveLast, so the focus lands on the amount cell of
                ' the last row.
                FillData_Comaker()

                myBindingSourceComaker.MoveLast()

                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker.Item("amount", DataGridViewCoMaker.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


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
            ' Non-numeric boxes count as 0; with no payments the result is 0.00.
            If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            ' Only a yearly rate on monthly terms is divided by 12; in every other case the rate
            ' is used as the periodic rate. Example: 100,000 at 12% yearly over 12 monthly
            ' payments gives Pmt(0.01, 12, -100000) = 8,884.88.
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            If n > 0 Then
                If rate = 0 Then
                    ' A zero rate divides evenly instead of calling Pmt; for example, 12,000 over
                    ' 12 payments gives 1,000.00.
                    payment = loan / n
                Else
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            ' Any failure shows 0.00 instead of an error.
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb), on a cash
    ' disbursement (CV) number: View Voucher opens it in frmTranCashDisbursementCheck_View.
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The header row is made before the Try so the Catch can read its state. The doc-type
        ' lookup also runs outside the Try, so its failure reaches the caller.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        Dim iddoc_type As String = GetDocTypeID("CASH DISBURSEMENT")

        Try
            If Not gbAdminStatus And AddRight = False Then
                Exit Sub
            End If

            Dim iddoc_num As String 'iddoc_num
            Dim doc_num As String 'doc_num
            Dim stridgl4 As String
            Dim str_gl4_code As String
            Dim str_gl4_name As String
            Dim str_client_code As String
            Dim str_account_name As String
            Dim debit As Double
            Dim credit As Double
            Dim doc_num_loan As String
            Dim idloan As String
            Dim doc_num_ar As String
            Dim idaccount_register As String
            Dim idclient As String
            Dim strid As String

            iddoc_num = Nothing
            doc_num = Nothing
            Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
            ' The number comes either from the user's pick in the CV number dialog or from the
            ' next available one.
            If SelectCVNumber Then
                fSelectCVNumber.iddoc_type_pass = iddoc_type
                If fSelectCVNumber.ShowDialog() <> DialogResult.OK Then Exit Sub
                documentnumberitems.iddoc_num = fSelectCVNumber.iddoc_num_return
                documentnumberitems.doc_num = fSelectCVNumber.doc_num_return
            Else
                documentnumberitems = GetAvailableDocNum(iddoc_type)
            End If
            iddoc_num = documentnumberitems.iddoc_num
            ' Without a number, nothing is saved and IDTran keeps its value.
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            ' The document date is set from the server date and passed through DateValidation, and
            ' the header takes the result.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            ' The header is saved first so that its id exists for the detail rows.
            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            ' The new header's id becomes IDTran, and every detail row takes it as idtran.
            IDTran = GetLastID()

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            ' The number is marked as used only after the header is saved.
            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            ' ButtonCheckVoucher calls this only when lines exist. The loan row is linked to the
            ' voucher only inside this branch.
            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    ' The voucher takes the debit2/credit2 copies rather than the shown debit and
                    ' credit.
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Concatenating "" turns DBNull into an empty string, so a line with no
                    ' previous loan or account register leaves those voucher fields unset.
                    idloan = TranDT_dt.Rows(i)("idloan_previous") & ""
                    doc_num_loan = TranDT_dt.Rows(i)("doc_num_loan") & ""
                    idaccount_register = TranDT_dt.Rows(i)("idaccount_register") & ""
                    doc_num_ar = TranDT_dt.Rows(i)("doc_num_ar") & ""

                    Dim myrow_det_cv As DataRow
                    myrow_det_cv = myDataSetTranDetCV.Tables(0).NewRow

                    myrow_det_cv("idtran") = IDTran

                    If idloan <> "" Then
                        myrow_det_cv("idloan") = idloan
                        myrow_det_cv("doc_num_loan") = doc_num_loan
                    End If

                    If idaccount_register <> "" Then
                        myrow_det_cv("idaccount_register") = idaccount_register
                        myrow_det_cv("doc_num_ar") = doc_num_ar
                    End If

                    myrow_det_cv("idgl4") = stridgl4
                    myrow_det_cv("gl4_code") = str_gl4_code
                    myrow_det_cv("gl4_name") = str_gl4_name
                    myrow_det_cv("idclient") = idclient
                    myrow_det_cv("client_code") = str_client_code
                    myrow_det_cv("account_name") = str_account_name
                    myrow_det_cv("debit") = debit
                    myrow_det_cv("credit") = credit

                    ' Each detail row is saved on its own, so GetLastID gives its id before the
                    ' next row is added.
                    myDataSetTranDetCV.Tables(0).Rows.Add(myrow_det_cv)
                    myBindingSourceTranDetCV.EndEdit()
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' A zero id means no row id came back, and the links are skipped.
                    If strid <> 0 Then

                        If idloan <> "" Then
                            TrandetLoanAdd(strid, idloan)
                        End If
                        If idaccount_register <> "" Then
                            TrandetAccountAdd(strid, idaccount_register)
                        End If

                    End If

                Next

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Storing idtran on the loan row lets RefreshLoan find the voucher again and keeps
                ' the IDTran > 0 check in force after a reload.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unchanged means the header's Update succeeded; an Added row never reached the
            ' database.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                ' The loan's idtran is cleared in memory only; no Update is made here.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' The header row is removed from the table whether or not it was saved. It stays
            ' Detached when the failure came before Rows.Add.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

End Class
