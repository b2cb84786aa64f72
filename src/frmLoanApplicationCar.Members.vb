' Handles the car loan application screen: starting a loan on a reserved document number, choosing
' the client and GL accounts, turning terms and payment mode into a payment count, building or
' importing the amortization schedule, recording Net Proceeds lines, issuing post-dated checks
' against the schedule and creating the cash disbursement voucher. Each table lives in a DataSet
' filled through its adapter; handlers change rows, call EndEdit, send the rows with the adapter's
' Update, then reload or recompute totals. Loan_ID is 0 for a loan not yet saved, and most actions
' refuse until it is positive and the loan is unposted; IDTran holds the loan's voucher. The
' amount boxes share the decimal_point flag: KeyPress sets it from the caret position, and
' TextChanged reformats only when it is False. The guards impose an order: starting number, Add,
' client and amounts, save, schedule, then checks and voucher.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplicationCar

    ' ButtonAdd.Click: as in frmLoanApplicationHousing
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' AddNewRecord checks for a starting number and reserves the loan's document number, so
        ' this click does nothing useful until one is chosen.
        AddNewRecord()
    End Sub

    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' Rights, a saved loan, an unposted loan and a calculated schedule are checked in that order,
    ' so each missing step gets its own message.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If CheckBoxPosted.Checked Then Exit Sub
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Check number, bank account and bank name are all required; the bank's id is taken from
    ' IDBankPDC, not from these boxes.
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the schedule is the opening balance; the new checks pay the rows after the
    ' existing checks.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + CDbl(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A count of zero is refused here; a non-number never reaches this line because of the
    ' IsNumeric check above.
    If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      ' Nothing has been written yet, so answering No leaves the PDC table as it was.
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        ' Counted before any row is added, so it marks where the new checks start in the schedule.
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' A check number that is not a whole number makes CInt throw; the Catch below shows the
          ' message, and nothing is saved because Update has not run.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' CDbl then CInt accepts text such as "3.0"; CInt rounds a fraction to the nearest even
          ' whole number, so "2.5" issues 2 checks.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' The schedule row index equals the check's order. With 5 checks already and 3 more
          ' asked, rows 6, 7 and 8 are read, and the guard above ensures that row 8 exists (at
          ' least 9 rows counting the opening row).
          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            ' Each check copies the order, date, amount, principal and interest of its payment, so
            ' the checks match the amortization line by line.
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
              ' Checks carry no service fee; only the principal and interest of the payment are
              ' split out.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            ' Check numbers run in sequence: a start of 1001 with three checks gives 1001, 1002
            ' and 1003.
            check_number = check_number + 1
          Next
          ' Validate and EndEdit push any pending grid edit into the table before Update sends all
          ' the new rows in one call; the reload and totals then show what the database holds.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub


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
            If myDataSetAmortization.Tables.Count = 0 OrElse myDataSetAmortization.Tables(0).Rows.Count = 0 Then
                MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The dialog gets the same DataSet object, so the amounts it replaces are in the rows
            ' that the adapter saves below; the save runs only when the dialog returns OK.
            fImportAmortization.myDataSetAmortization_pass = myDataSetAmortization
            If fImportAmortization.ShowDialog() = DialogResult.OK Then
                myBindingSourceAmortization.EndEdit()
                myAdapterAmortization.Update(myDataSetAmortization.Tables(0))
                ' The four boxes show the totals the dialog returns, formatted to 2 decimals.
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


    Private Sub ButtonCalculateAmort2_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort2.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CheckBoxPosted.Checked Then Exit Sub
        ' OrElse stops before CDbl when the text is not a number, so a bad amount gives the
        ' message instead of an error.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The number of payments is derived from terms and mode by Calculate_NumberPayment, so
        ' focus goes to the terms box when the count is missing or zero.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' FillData_Amortization reloads the schedule after it is built, and the totals are summed
        ' from the reloaded rows.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub


    Private Sub ButtonCheckVoucher_Click(sender As Object, e As EventArgs) Handles ButtonCheckVoucher.Click
        ' Creates the voucher that releases the loan from its Net Proceeds lines (once per loan).
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' IDTran is set when a voucher is created and by RefreshLoan from the loan's idtran, so
        ' this button refuses a second voucher for a loan that already has one.
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The voucher lines are copied from the Net Proceeds lines, so without them there is
        ' nothing to disburse.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' AddNewCheckVoucher puts the cursor back to default in its Finally block.
        Me.Cursor = Cursors.WaitCursor
        AddNewCheckVoucher()
        ' With a bank and a check picked, the check pays the net proceeds and balances the voucher.
        If IDBank > 0 And IDCheck > 0 Then AddCheckItem()
        ' The voucher detail is reloaded for IDTran, which stays 0 when creating the voucher
        ' failed.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonDelete.Click: as in frmLoanApplicationHousing
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try


            ' Only administrators may delete a loan, and only while it is unposted.
            If gbAdminStatus = False Then Exit Sub

            If CheckBoxPosted.Checked = True Then Exit Sub


            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, Me.Text) = MsgBoxResult.Yes Then


                ' The document number is read before the row is removed, because a deleted
                ' DataRow's values can no longer be read; it is needed afterwards to free the
                ' number.
                Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                ' The adapter sends the DELETE for the removed row.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                ' With Loan_ID at 0 the screen has no saved loan, so the handlers that need one
                ' ask for a save first.
                Loan_ID = 0

                ButtonDelete.Enabled = False

                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                ' Frees the loan's document number so that it can be picked again.
                DocumentUnUsed(iddoc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Delete only marks each row, and Update then sends the DELETE statements. Rows
            ' already marked are skipped, because deleting them again would throw.
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            ' After the update the table holds no lines, so the three totals show 0.00.
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonGLCode_HousingLoan.Click: as in frmLoanApplicationHousing (here the car loan account)
    Private Sub ButtonGLCode_HousingLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGLCode_HousingLoan.Click
        ' The chosen account id is what ButtonSearch passes to the loan search and what
        ' SelectClient looks for among the loan types.
        If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
            Housing_Loan_Code_ID = fSelectGL_All.Idgl4_return
            LabelHousingLoanCode.Text = (fSelectGL_All.gl4_code_return) & " " & fSelectGL_All.gl4_name_return
        End If
    End Sub

    ' ButtonGLCode_Insurance.Click: as in frmLoanApplicationHousing
    Private Sub ButtonGLCode_Insurance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGLCode_Insurance.Click
        ' The insurance payable account is only kept in Housing_Loan_Insurance_ID and shown in the
        ' label; this handler does not save it.
        If fSelectGL_All.ShowDialog = Windows.Forms.DialogResult.OK Then
            Housing_Loan_Insurance_ID = fSelectGL_All.Idgl4_return
            LabelInsurancePayable.Text = (fSelectGL_All.gl4_code_return) & " " & fSelectGL_All.gl4_name_return
        End If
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
            ' The dialog is given this loan's client, so the loans it offers are meant to be that
            ' client's.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' Example: an outstanding principal of 12,345.678 gives a credit of 12,345.68; net
                ' proceeds of 50,000.00 before then become 37,654.32.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                ' idloan_previous records which loan is being paid; AddNewCheckVoucher copies it
                ' to the voucher line and links that line to the loan with TrandetLoanAdd.
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                row("debit") = 0
                row("credit") = amount
                row("debit2") = 0
                ' credit2 carries the same amount because the voucher lines are built from debit2
                ' and credit2, while the totals on this tab read debit and credit.
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                ' The line is saved at once, apart from any later save of the loan itself.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonPrintStatement_Click(sender As Object, e As EventArgs) Handles ButtonPrintStatement.Click
        ' The statement of account of the loan's client.
        If Client_ID <= 0 Then
            MsgBox("Please select the client first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' One report form is reused; a new one is made only when none exists yet or the last one
        ' was disposed.
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        fReportClientStatement.ShowDialog()
    End Sub

    ' ButtonSearch.Click: as in frmLoanApplicationHousing
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        ' The loan account chosen with ButtonGLCode_HousingLoan is handed to the search dialog.
        fSelectLoanAll.idgl4_housing_pass = Housing_Loan_Code_ID

        If fSelectLoanAll.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()

            ' Loan_ID and Client_ID must be set before RefreshLoan, which loads every table for
            ' them.
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return


            RefreshLoan()
        End If
    End Sub

    ' ButtonSelectClient.Click: as in frmLoanApplicationHousing
    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub


    Private Sub ButtonSelectDocNumber_Click(sender As Object, e As EventArgs) Handles ButtonSelectDocNumber.Click
        ' Gives an unposted loan another unused loan number; the old number is freed.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' A loan row must be on screen; a new loan that is not yet saved has its row with
            ' Loan_ID still 0.
            If myDataSetLoan.Tables.Count = 0 OrElse myDataSetLoan.Tables(0).Rows.Count = 0 Then Exit Sub
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                ' Appending "" turns a DBNull number into an empty string, so a loan without a
                ' number can still be given one.
                Dim old_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num") & ""
                Dim new_iddoc_num As String = fSelectDocumentUnused.iddoc_num_return
                ' Picking the same number, or none, changes nothing.
                If new_iddoc_num = "" Or new_iddoc_num = old_iddoc_num Then Exit Sub
                myDataSetLoan.Tables(0).Rows(0)("iddoc_num") = new_iddoc_num
                TextBoxLoanNumber.Text = fSelectDocumentUnused.doc_num_return
                ' The new number is marked used and the old one freed; a loan that had no number
                ' frees nothing.
                DocumentUsed(new_iddoc_num)
                If old_iddoc_num <> "" Then DocumentUnUsed(old_iddoc_num)
                ' A saved loan is updated at once; an unsaved new loan keeps the change in its row
                ' until it is saved.
                If Loan_ID > 0 Then
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonStartingNumber.Click: as in frmLoanApplicationHousing
    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        ' Fills TextBoxStartingNumber and StartingNumber_iddoc_num, which AddNewRecord needs
        ' before it can create a loan.
        StartingNumber()
    End Sub


    Private Sub ComboBoxChargesType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChargesType1.SelectedIndexChanged
        ' A charge type the user picks brings its interest rate, terms and service rate; while the
        ' list is being bound (not focused) the loading code calls Enter_InterestRate itself.
        If Not ComboBoxChargesType1.Focused Then Exit Sub
        ' While the list is being bound, SelectedValue can be a DataRowView instead of the key, so
        ' that case is skipped, and so is no selection.
        If ComboBoxChargesType1.SelectedValue Is Nothing OrElse TypeOf ComboBoxChargesType1.SelectedValue Is DataRowView Then Exit Sub
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue.ToString)
    End Sub

    ' ComboBoxLoanType.SelectedIndexChanged: as in frmLoanApplicationHousing
    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged
        Try
            ' loaded_data is false while the form is loading, so binding the list does not clear
            ' the rates or delete a schedule.
            If loaded_data = False Then Exit Sub

            ' The charge types of the new loan type are loaded, and the rates go back to zero
            ' until a charge type is picked.
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue)

            TextBoxInterestRate.Text = 0
            TextBoxServiceFeeRate.Text = 0


            ' A schedule saved for the old loan type is deleted from the database;
            ' Check_AmortizationExist counts only payment rows, so an opening row alone does not
            ' trigger this.
            If Check_AmortizationExist() = True Then
                Remove_Amortization()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ComboBoxModePayment.SelectedIndexChanged: as in frmLoanApplicationHousing
    Private Sub ComboBoxModePayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxModePayment.SelectedIndexChanged
        ' Recomputes the number of payments whenever the mode changes; TextBoxTerms_Validating
        ' does the same when the terms change.
        Calculate_NumberPayment()
    End Sub

    ' DataGridViewAmortization.GotFocus: as in frmLoanApplicationHousing
    Private Sub DataGridViewAmortization_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewAmortization)
    End Sub

    ' DataGridViewAmortization.LostFocus: as in frmLoanApplicationHousing
    Private Sub DataGridViewAmortization_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewAmortization.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewAmortization)
    End Sub

    ' DataGridViewCoMaker.GotFocus: as in frmLoanApplicationHousing
    Private Sub DataGridViewCoMaker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.GotFocus
        ColumnHeaderColor_GotFocus(DataGridViewCoMaker)
    End Sub

    ' DataGridViewCoMaker.LostFocus: as in frmLoanApplicationHousing
    Private Sub DataGridViewCoMaker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewCoMaker.LostFocus
        ColumnHeaderColor_LostFocus(DataGridViewCoMaker)
    End Sub


    Private Sub RadioButtonDiminishing_Click(sender As Object, e As EventArgs) Handles RadioButtonDiminishing.Click
        ' Diminishing interest is paid on the balance, so neither add-on nor deducted applies.
        RadioButtonStraight.Checked = False
        RadioButtonAddOn1.Checked = False
        RadioButtonDeductedInAdvance1.Checked = False
        ' RadioButtonStraight_Click undoes this, unchecking diminishing and disabling the
        ' declining box.
        CheckBoxDeclining.Enabled = True
    End Sub


    Private Sub RadioButtonPayroll_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPayroll.CheckedChanged
        ' Payroll deduction or post-dated checks: the PDC tab is only for loans paid by PDC.
        TabPagePDC.Enabled = Not RadioButtonPayroll.Checked
    End Sub


    Private Sub RadioButtonStraight_Click(sender As Object, e As EventArgs) Handles RadioButtonStraight.Click
        ' Straight interest: add-on by default, and no declining schedule.
        RadioButtonDiminishing.Checked = False
        ' Declining is cleared as well as disabled, so a straight loan does not keep a declining
        ' flag set earlier.
        CheckBoxDeclining.Checked = False
        CheckBoxDeclining.Enabled = False
        ' Deducted in advance stays when it is already chosen; otherwise add-on is chosen, so one
        ' of the two is set after this click.
        If Not RadioButtonDeductedInAdvance1.Checked Then RadioButtonAddOn1.Checked = True
    End Sub


    Private Sub TextBoxInterestForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A period passes only while the text has none; every other key is dropped by setting
        ' Handled.
        If e.KeyChar = "."c AndAlso Not TextBoxInterestForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' TextBoxInterestRate.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.LostFocus
    ' Rates show four decimals, so 12.5 becomes 12.5000; text that is not a number is left as
    ' typed.
    If IsNumeric(TextBoxInterestRate.Text) Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxInterestRate.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.TextChanged
    Try
      ' decimal_point is the field that the KeyPress handlers in this file set from the caret
      ' position; when it is False the whole text is reformatted on each change.
      If Len(TextBoxInterestRate.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' The caret goes just before the decimal point: for "12.5000" (length 7) it lands at 7 -
          ' 5 = 2, between "12" and ".".
          TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - (intPosition + 1)
          TextBoxInterestRate.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

    ' TextBoxInterestRate.Validating: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxInterestRate.Validating
    If TextBoxInterestRate.Text = "" Then
      ' Cancelling keeps focus in the empty box until a value is entered.
      e.Cancel = True
    End If
  End Sub

    ' TextBoxLoanAmount.KeyPress: as in frmLoanApplicationHousing
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try

            ' Key codes 8 and 46 are backspace and the period; any other non-digit is replaced by
            ' a null character, which types nothing.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""

            End If

            If Asc(e.KeyChar) = 46 Then

                ' A second period is dropped the same way.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""

                End If

                ' A period is suppressed when the text already has one. For a formatted amount
                ' like "1,234.00", this selects "00" so the next digits overwrite the cents. Text
                ' without a point keeps its digits.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And TextBoxLoanAmount.Text.Length > 2 Then
                    ' InStr counts from 1, so its result used as the 0-based SelectionStart lands
                    ' just after the point: in "1,234.00" it is 6, and the selection covers 8 - 6
                    ' = 2 characters.
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If

            End If

            Dim current_position As Integer
            ' decimal_point becomes False only when the caret sits left of an existing point,
            ' which lets TextChanged reformat; with no point, InStr gives 0, the flag is True, and
            ' the typed text is left alone until LostFocus.
            Dim decimal_position As Integer = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            current_position = TextBoxLoanAmount.SelectionStart

            If current_position < decimal_position Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ' TextBoxLoanAmount.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.LostFocus
    ' On leaving the box the amount shows 2 decimals: 1500 becomes 1,500.00.
    TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxLoanAmount.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.TextChanged
    Try
      If Len(TextBoxLoanAmount.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' Example: "12,345.00" (length 9) puts the caret at 9 - 3 = 6, before the point, so
          ' further digits extend the whole part.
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
    If TextBoxLoanAmount.Text = "" Then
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
        ' Example: 25000 becomes 25,000.00; an empty box was turned into 0 above and shows 0.00.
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
        ' Example: 18500.5 becomes 18,500.50.
        TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    ' TextBoxServiceFeeFixAmt.KeyPress: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeFixAmt.KeyPress
    Try
      If (Not (Char.IsNumber(e.KeyChar))) And (Not (Asc(e.KeyChar) = 8)) And (Not (Asc(e.KeyChar) = 46)) Then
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
        If TextBoxServiceFeeFixAmt.Text.Length > max_float Then
          ' Selecting the last two characters lets the digits typed after a period overwrite them:
          ' in "150.00" the "00" is selected.
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - max_float
          TextBoxServiceFeeFixAmt.SelectionLength = max_float
        End If
      End If

      Dim index, position As Integer
      index = InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text)
      position = TextBoxServiceFeeFixAmt.SelectionStart
      ' As for the loan amount, a caret left of the point lets TextChanged reformat, and any other
      ' position leaves the text as typed.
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
    TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxServiceFeeFixAmt.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.TextChanged
    Try
      If Len(TextBoxServiceFeeFixAmt.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          ' The reformatted text keeps 2 decimals and the caret is put back before the point, 3
          ' characters from the end.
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
    If TextBoxServiceFeeFixAmt.Text = "" Then
      e.Cancel = True
    End If
  End Sub

    ' TextBoxServiceFeeRate.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeRate.LostFocus
    ' Service rates show four decimals, like interest rates.
    TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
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
      ' Example: a rate of 1.5 on a loan of 100,000.00 gives 0.015 x 100,000 = 1,500.00 as the
      ' fixed service amount. A non-numeric rate or amount goes to the Catch and leaves the fixed
      ' amount unchanged.
      total_interest_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
      amount = CDbl(TextBoxLoanAmount.Text)
      total_amount = Math.Round(amount * total_interest_rate, 2)
      TextBoxServiceFeeFixAmt.Text = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

    ' TextBoxTerms.KeyPress: as in frmLoanApplicationHousing
    Private Sub TextBoxTerms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxTerms.KeyPress
        Try

            ' Only digits, backspace and the period get through; other keys become a null
            ' character and type nothing.
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ""

            End If

            Dim current_position, decimal_position As Integer

            If Asc(e.KeyChar) = 46 Then

                If InStr(TextBoxTerms.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ""

                End If

                ' Selecting the last two characters lets the next digits replace the fraction:
                ' "12.00" selects "00".
                Dim decimal_length As Integer = 2
                If TextBoxTerms.Text.Length > decimal_length Then
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - decimal_length
                    TextBoxTerms.SelectionLength = decimal_length
                End If

            End If

            decimal_position = InStr(TextBoxTerms.Text, ".", CompareMethod.Text)
            current_position = TextBoxTerms.SelectionStart

            If current_position < decimal_position Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ' TextBoxTerms.LostFocus: as in frmLoanApplicationHousing
    Private Sub TextBoxTerms_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.LostFocus
        ' Terms show 2 decimals, so 24 becomes 24.00.
        If IsNumeric(TextBoxTerms.Text) Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

    End Sub

    ' TextBoxTerms.TextChanged: as in frmLoanApplicationHousing
    Private Sub TextBoxTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTerms.TextChanged
        Try

            If Len(TextBoxTerms.Text) > 0 Then
                If decimal_point = False Then

                    Dim decimal_length As Integer = 2
                    TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), decimal_length, TriState.True, TriState.True, TriState.UseDefault)
                    ' The caret is put 3 characters from the end, just before the point, so
                    ' whole-number digits keep growing.
                    TextBoxTerms.SelectionStart = TextBoxTerms.Text.Length - (decimal_length + 1)
                    TextBoxTerms.SelectionLength = 0

                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ' TextBoxTerms.Validating: as in frmLoanApplicationHousing
    Private Sub TextBoxTerms_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTerms.Validating
        If TextBoxTerms.Text = "" Then
            e.Cancel = True
        Else

            ' Every accepted change of the terms recomputes the number of payments.
            Calculate_NumberPayment()

        End If

    End Sub

    ' ToolStripButtonAddComaker.Click: as in frmLoanApplicationHousing
    Private Sub ToolStripButtonAddComaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddComaker.Click
        ' Co-makers need a saved loan; AddNewRecord_Comaker refuses while Loan_ID is 0.
        AddNewRecord_Comaker()
    End Sub

    ' ToolStripButtonDelete.Click: as in frmLoanApplicationHousing
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try

            ' Only administrators may remove a co-maker, and the removal is saved at once.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                Me.myBindingSourceComaker.RemoveCurrent()
                Me.myBindingSourceComaker.EndEdit()
                Me.myAdapterComaker.Update(Me.myDataSetComaker.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        ' An amount typed on a Net Proceeds line is saved at once and the totals shown again.
        Try
            ' Posted loans are not saved from here.
            If CheckBoxPosted.Checked Then Exit Sub
            Dim col As String = dgvTranDet.Columns(e.ColumnIndex).Name
            If col <> "debit" And col <> "credit" Then Exit Sub
            ' An emptied cell becomes 0, so the row is saved with a zero amount rather than no
            ' value.
            If IsDBNull(dgvTranDet.Rows(e.RowIndex).Cells(col).Value) OrElse dgvTranDet.Rows(e.RowIndex).Cells(col).Value Is Nothing Then
                dgvTranDet.Rows(e.RowIndex).Cells(col).Value = 0
            End If
            ' Each edit is saved right away, one Update per changed cell.
            myBindingSourceTranDet.EndEdit()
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
        ' sender is the editing control, so its own text is checked for an existing point.
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' RefreshLoan: as in frmLoanApplicationHousing (frmLoanApplicationHousing.CoMakersAndSearch.vb)
    Private Sub RefreshLoan()

        ' The voucher fields are cleared first, so a loan without a voucher does not show the
        ' previous loan's bank, check or voucher number.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""

        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""


        ' FillDataLoan comes first, because the steps below read the loan row and the controls
        ' bound to it.
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()
        FillData_TranDet(Loan_ID)
        FillData_PDC()

        Format_TextBox()


        '----------------------------------------------------------------------
        'Refresh Security options
        '----------------------------------------------------------------------

        If CheckBoxPosted.Checked = True Then
            ' Posting turns off the editing buttons; Search stays on so that another loan can be
            ' opened.
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If

        If CheckBoxClosed.Checked = True Then
            CheckBoxClosed.ForeColor = Color.Red
        Else
            CheckBoxClosed.ForeColor = Color.Black
        End If


        If CheckBoxPosted.Checked = True Then
            CheckBoxPosted.ForeColor = Color.Green
        Else
            CheckBoxPosted.ForeColor = Color.Black
        End If

        ' Totals and the bank-wide payment are worked out from the freshly loaded data.
        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()

        '----------------------------------------------------------------------
        'Get Tran delivery
        '----------------------------------------------------------------------
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) = False Then
            ' IDTran taken from the loan row makes ButtonCheckVoucher refuse a second voucher.
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)

            FillData_Tran()
        End If

        ' The interest options as loaded are kept in r_straight, r_dim, r_addon and r_deducted.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked

        ' The document date can be changed only in initial mode.
        If gbInitial_Mode = False Then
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
        ' Example: a debit of 100,000.00 and credits of 2,000.00 and 1,500.00 give net proceeds of
        ' 96,500.00.
        Dim Total_Debit As Double = 0
        Dim Total_Credit As Double = 0
        If myDataSetTranDet.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                ' Deleted rows are skipped because reading their values throws; null amounts count
                ' as zero.
                If row.RowState = DataRowState.Deleted Then Continue For
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        ' The sums are rounded to cents before the difference is taken, so floating-point
        ' remainders do not show.
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
    End Sub

    ' TableLayout_Enable: as in frmLoanApplicationHousing (frmLoanApplicationHousing.CoMakersAndSearch.vb)
    Private Sub TableLayout_Enable()
        ' Turns back on the buttons that posting disables, along with Starting Number and Add.
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
        ButtonCalculateAmort.Enabled = True
    End Sub

    ' AddNewRecord: as in frmLoanApplicationHousing (frmLoanApplicationHousing.NewRecordEntry.vb)
    Private Sub AddNewRecord()

        Try

            ' Rights come first, then a starting number chosen with StartingNumber; the number
            ' dialog searches from that number.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If Me.TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If


            Dim doc_num As String = Nothing


            Dim iddoc_num As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            ' Cancelling the number dialog leaves the current loan untouched, since nothing has
            ' been cleared yet.
            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                iddoc_num = fSelectDocumentUnused.iddoc_num_return

                doc_num = fSelectDocumentUnused.doc_num_return

            Else
                Exit Sub

            End If

            Dim row As DataRow

            Dim current_date As Date

            ' Dates come from the database server's clock, not the workstation's.
            current_date = GetServerDate()

            ' The voucher and check fields are cleared, so the new loan starts without a voucher.
            IDTran = 0
            IDBank = 0
            IDBankGL = 0
            IDCheck = 0

            TextBoxBank.Text = ""
            TextBoxCheckNumber.Text = ""
            TextBoxCVDocNum.Text = ""
            TextBoxCurrentAmortization.Text = ""
            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            Loan_ID = 0
            ' The table holds one loan row, so the new row replaces the loan that was shown.
            myDataSetLoan.Tables(0).Clear()

            row = myDataSetLoan.Tables(0).NewRow

            row("idproject") = ProjectID
            row("iddoc_num") = iddoc_num
            row("doc_num") = doc_num
            row("doc_date") = GetServerDate()
            row("idgl4") = System.DBNull.Value
            row("idclient") = System.DBNull.Value
            row("idusers") = gsUserID
            row("idloan_charges_type") = System.DBNull.Value
            row("loan_amount") = 0
            row("interest_rate") = 0
            row("service_rate") = 0
            row("amortization") = 0
            row("numberpayment") = 0

            ' The mode of payment starts at id 4; the combo box bound to it shows which mode that
            ' is.
            row("idmodepayment") = 4
            row("principal") = 0
            row("interest") = 0
            row("service_fee") = 0
            row("service_amortize") = False

            row("terms") = 0
            row("date_granted") = current_date
            row("first_paydate") = current_date
            row("maturity") = current_date
            row("notes") = System.DBNull.Value

            row("released") = False
            row("restructured") = False
            row("litigation") = False
            row("closed") = False

            ' New loans start as diminishing with add-on interest, paid by payroll, unposted and
            ' not released.
            row("diminishing") = True
            row("addon") = True
            row("deducted") = False
            row("posted") = False
            row("cancelled") = False
            row("date_created") = current_date
            row("loan_status") = System.DBNull.Value
            row("loan_balance") = 0

            row("interest_forward") = 0
            row("declining") = False
            row("payroll") = True
            row("service_add_on") = False

            row("service_amount") = 0
            row("share_amort") = 0
            row("savings_amort") = 0

            myDataSetLoan.Tables(0).Rows.Add(row)

            ' The number is marked used at once, so it is not offered again even before the loan
            ' is saved; ButtonDelete frees it.
            DocumentUsed(iddoc_num)


            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()


            ' The schedule, co-makers and proceeds of the previous loan are cleared from the
            ' screen only; no rows are deleted in the database here.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()

            myDataSetTranDet.Tables(0).Clear()

            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True
            ' Delete, Search, Starting Number and Add stay off while the new loan is being
            ' entered.
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If
            ' btnClose reads "Cancel" while a new loan is open; AddNewRecord also checks this text
            ' before keeping Loan_ID_BeforeAdd.
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            RefreshTotals_Amortization()
            RefreshTotals()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' TableLayout_Disable: as in frmLoanApplicationHousing (frmLoanApplicationHousing.CoMakersAndSearch.vb)
    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
        ButtonCalculateAmort.Enabled = False
    End Sub

    ' Calculate_NumberPayment: as in frmLoanApplicationHousing (frmLoanApplicationHousing.NewRecordEntry.vb)
    Private Sub Calculate_NumberPayment()
        ' The number of payments is the term converted to the payment mode. Examples: MONTHLY with
        ' 2 YEAR terms gives 24; QUARTERLY with 12 MONTH terms gives 4; DAILY with 2 MONTH terms
        ' gives 60.
        Select Case ComboBoxModePayment.Text
            Case "DAILY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) * 365, 0)
                ElseIf terms_type = "MONTH" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text) * 30
                ElseIf terms_type = "DAY" Then
                    If IsNumeric(TextBoxTerms.Text) Then TextBoxNumberPayment.Text = CDbl(TextBoxTerms.Text)
                End If
            Case "MONTHLY"
                ' MONTHLY with DAY terms, like DAILY with an unknown term type, sets nothing, so
                ' the previous count stays.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 12
                ElseIf terms_type = "MONTH" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                End If
            Case "SEMI-MONTHLY"
                ' SEMI-MONTHLY and WEEKLY read any term that is not YEAR as months: 6 months gives
                ' 12 semi-monthly or 24 weekly payments (four weeks a month).
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 24
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                End If
            Case "WEEKLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 52
                Else
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                End If
            Case "QUARTERLY"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 4
                Else
                    ' Fractions round to the nearest whole number: 10 months paid quarterly is
                    ' 3.33, shown as 3.
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 3, 0)
                End If
            Case "SEMI-ANNUAL"
                ' SEMI-ANNUAL and ANNUAL read a YEAR term as years and any other as months; LUMPSUM is always one payment.
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Val(TextBoxTerms.Text) * 2
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 6, 0)
                End If
            Case "ANNUAL"
                If terms_type = "YEAR" Then
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text), 0)
                Else
                    TextBoxNumberPayment.Text = Math.Round(Val(TextBoxTerms.Text) / 12, 0)
                End If
            Case "LUMPSUM"
                TextBoxNumberPayment.Text = 1
        End Select
    End Sub

    ' FillData_Tran: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.VoucherAndChecks.vb)
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            ' The tables are cleared before Fill, so the header table is rebuilt rather than
            ' appended to.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' The cursor is reset here whether or not the fill worked.
            Cursor = Cursors.Default
        End Try
    End Sub

    ' Format_TextBox: as in frmLoanApplicationHousing (frmLoanApplicationHousing.NewRecordEntry.vb)
    Private Sub Format_TextBox()
        Try
            ' Each non-empty box is parsed and shown again with its decimals: 2 for amounts, 4 for
            ' rates, 0 for the payment count. One box that cannot be parsed ends the Try, and the
            ' boxes after it keep their text.
            If TextBoxTotalLoanAmount.Text <> "" Then TextBoxTotalLoanAmount.Text = FormatNumber(CDbl(TextBoxTotalLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxLoanAmount.Text <> "" Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxTerms.Text <> "" Then TextBoxTerms.Text = FormatNumber(CDbl(TextBoxTerms.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxNumberPayment.Text <> "" Then TextBoxNumberPayment.Text = FormatNumber(CDbl(TextBoxNumberPayment.Text), 0, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestRate.Text <> "" Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeRate.Text <> "" Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxAmortization.Text <> "" Then TextBoxAmortization.Text = FormatNumber(CDbl(TextBoxAmortization.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipal.Text <> "" Then TextBoxPrincipal.Text = FormatNumber(CDbl(TextBoxPrincipal.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterest.Text <> "" Then TextBoxInterest.Text = FormatNumber(CDbl(TextBoxInterest.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFee.Text <> "" Then TextBoxServiceFee.Text = FormatNumber(CDbl(TextBoxServiceFee.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxSalary.Text <> "" Then TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPaySlipdeduction.Text <> "" Then TextBoxPaySlipdeduction.Text = FormatNumber(CDbl(TextBoxPaySlipdeduction.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxPrincipalForward.Text <> "" Then TextBoxPrincipalForward.Text = FormatNumber(CDbl(TextBoxPrincipalForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxInterestForward.Text <> "" Then TextBoxInterestForward.Text = FormatNumber(CDbl(TextBoxInterestForward.Text), 2, TriState.True, TriState.True, TriState.UseDefault)

            If TextBoxServiceFeeFixAmt.Text <> "" Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    ''' <summary>
    ''' Add-on interest of the whole loan: amount x rate x term. The rate is per year when the loan
    ''' type's interest is "YEAR" (MONTH terms count as months / 12 of a year, DAY terms over a
    ''' 360-day year, as in the amortization routines), else per term unit.
    ''' </summary>
    Private Function Compute_TotalInterest() As Double
        ' Example: 100,000.00 at 12% yearly over 24 MONTH terms makes terms 2, so the interest is
        ' 100,000 x 0.12 x 2 = 24,000.00; 90 DAY terms give 0.25 and 3,000.00. Boxes that are not
        ' numbers count as zero.
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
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


    ''' <summary>True when the loan already has a schedule (rows in amort).</summary>
    Private Function Check_AmortizationExist() As Boolean
        ' pay_order > 0 leaves out the opening row; the query runs directly on myConn, which has
        ' to be open.
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM amort WHERE idloan=@idloan AND pay_order > 0", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function


    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The saved loan amount is preferred; the text box is used only when there is no loan row
        ' or its amount is null.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Example: 100,000.00 at 12% yearly over 12 months, straight with add-on, debits 100,000 +
        ' 12,000 = 112,000.00. A diminishing loan is debited the amount alone.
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
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight()
        End If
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
                ' Columns.Contains lets the totals work on a schedule table that lacks a column,
                ' whose total then shows 0.00; deleted rows are skipped because their values
                ' cannot be read.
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

    ' SelectClient: as in frmLoanApplicationHousing (frmLoanApplicationHousing.NewRecordEntry.vb)
    Private Sub SelectClient()

        Try


            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()


                ' The client goes into the one loan row, so a loan must be open (new, or found
                ' with Search); otherwise Rows(0) throws and the Catch shows the error.
                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return

                Client_ID = fSelectClient.Idclient_return

                With ComboBoxLoanType

                    If .Items.Count > 0 Then

                        ' Each item is selected in turn until its value equals the loan account
                        ' chosen with the GL button; if none matches, the last item stays
                        ' selected. Each change raises ComboBoxLoanType_SelectedIndexChanged,
                        ' which after loading reloads the charge types, zeroes the rates and may
                        ' delete a saved schedule.
                        For i As Integer = 0 To .Items.Count - 1
                            .SelectedIndex = i
                            Dim strValue As String
                            strValue = CType(.SelectedValue, String)
                            If strValue = Housing_Loan_Code_ID Then
                                Exit For
                            End If

                        Next
                    End If
                End With
                TextBoxLoanAmount.Focus()

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' StartingNumber: as in frmLoanApplicationHousing (frmLoanApplicationHousing.NewRecordEntry.vb)
    Private Sub StartingNumber()
        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' Starting numbers are listed for this form's document type.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                Me.TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                ' AddNewRecord needs both: the text for its check, and the id to start the number
                ' search from.
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

            End If

            ButtonAdd.Focus()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>Deletes the schedule of this loan, so it is computed again.</summary>
    Private Sub Remove_Amortization()
        ' Unlike Check_AmortizationExist, this removes every row of the loan, the opening row
        ' included.
        Dim cmd As New MySqlCommand("DELETE FROM amort WHERE idloan=@idloan", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        cmd.ExecuteNonQuery()
    End Sub

    ' AddNewRecord_Comaker: as in frmLoanApplicationHousing (frmLoanApplicationHousing.CoMakersAndSearch.vb)
    Private Sub AddNewRecord_Comaker()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' A co-maker row needs the loan's id, so an unsaved loan is refused.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()



                Dim drow As DataRow = myDataSetComaker.Tables(0).NewRow()

                drow("idloan") = Loan_ID

                drow("doc_num") = fSelectAccountRegister.doc_num_return
                drow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                drow("idclient") = fSelectAccountRegister.idclient_return
                drow("client_code") = fSelectAccountRegister.client_code_return
                drow("account_name") = fSelectAccountRegister.client_name_return
                drow("idgl4") = fSelectAccountRegister.Idgl4_return
                drow("gl4_name") = fSelectAccountRegister.gl4_name_return

                ' The amount starts at zero and the amount cell is focused for the user to type
                ' it; here the row is only added to the table, not sent to the database.
                drow("amount") = 0


                myDataSetComaker.Tables(0).Rows.Add(drow)
                myBindingSourceComaker.MoveLast()
                DataGridViewCoMaker.Focus()
                DataGridViewCoMaker.CurrentCell = DataGridViewCoMaker("amount", DataGridViewCoMaker.CurrentRow.Index)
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
            ' Example: 12,000.00 at 12% yearly with MONTH terms and 12 payments gives a rate of
            ' 0.01 and Pmt(0.01, 12, -12000) = 1,066.19. Other combinations use the entered rate
            ' per payment as it stands.
            If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            If n > 0 Then
                ' With no interest the payment is an even split: 12,000 over 12 payments is
                ' 1,000.00. With no payments it stays 0.
                If rate = 0 Then
                    payment = loan / n
                Else
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            ' Any failure shows 0.00 instead of an error message.
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb), on a cash
    ' disbursement (CV) number: View Voucher opens it in frmTranCashDisbursementCheck_View.
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The header row is made before the Try so that the Catch can tell from its RowState
        ' whether it was saved.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        ' Vouchers use the CASH DISBURSEMENT document type, not the loan's document type.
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
            ' GetAvailableDocNum marks the number used as it hands it out; when no number comes
            ' back the method ends having created nothing.
            documentnumberitems = GetAvailableDocNum(iddoc_type)
            iddoc_num = documentnumberitems.iddoc_num
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            ' The voucher date is the server date passed through DateValidation; it is shown in
            ' the date picker and stored on the header.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            ' IDTran is taken from GetLastID right after the header is inserted.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            IDTran = GetLastID()

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                For i = 0 To TranDT_dt.Rows.Count - 1

                    ' Each Net Proceeds line becomes one voucher line with the same account and
                    ' client; its amounts come from debit2 and credit2.
                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Appending "" turns DBNull into an empty string, so lines without a previous
                    ' loan or an account register get no link.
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

                    ' Each line is saved on its own so that GetLastID can give its id for the
                    ' links to the loan or account register.
                    myDataSetTranDetCV.Tables(0).Rows.Add(myrow_det_cv)
                    myBindingSourceTranDetCV.EndEdit()
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' Links are added only for a nonzero id.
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
                ' The proceeds table is saved, then the loan row gets idtran, which RefreshLoan
                ' reads back to find this voucher.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unchanged means that Update saved the header; an Added row never reached the
            ' database and only the in-memory row is dropped.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                ' The loan forgets the voucher in memory, so ButtonCheckVoucher can try again.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' A row never added to the table (an error before Rows.Add) is Detached and is left
            ' alone.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' GetAvailableDocNum: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Function GetAvailableDocNum(ByVal iddoc_type As String) As DOCUMENT_NUMBER_ITEMS
        ' Returns the lowest unused document number of the type and marks it used right away.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
        Dim documentnumberitemsnothing As DOCUMENT_NUMBER_ITEMS
        documentnumberitemsnothing = documentnumberitems
        Dim strsql As String

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type)

            da.SelectCommand = cmd

            da.Fill(dt)

            Dim dt_doc_num As DataTable = dt
            If dt_doc_num.Rows.Count > 0 Then

                strsql = dt_doc_num.Rows(0)("iddoc_num").ToString

                ' When a transaction already carries that number, the number is still marked used
                ' but is not returned: the caller then creates nothing, and the next call takes
                ' the following number. With no unused number at all, the empty items are
                ' returned.
                If Not Check_Tran_Exist(strsql) Then 'check if already exist on tran
                    documentnumberitemsnothing.iddoc_num = dt_doc_num.Rows(0)("iddoc_num").ToString
                    documentnumberitemsnothing.doc_num = dt_doc_num.Rows(0)("doc_num").ToString

                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                    cmd.Parameters.AddWithValue("@iddoc_num", documentnumberitemsnothing.iddoc_num)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                    cmd.Parameters.AddWithValue("@iddoc_num", dt_doc_num.Rows(0)("iddoc_num").ToString)
                    cmd.ExecuteNonQuery()
                    MsgBox("Already exist " & dt_doc_num.Rows(0)("doc_num").ToString)
                End If

            End If
            dt_doc_num = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The table, adapter and command are disposed whether or not the query worked; errors
            ' show a message and return the empty items.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try

        Return documentnumberitemsnothing

    End Function

End Class
