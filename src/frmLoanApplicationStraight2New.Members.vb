' Event handlers and helpers of a loan application form, which take a loan from entry to posting.
' They check the entry boxes, write the amortization schedule to the amort table, copy post-dated
' check (PDC) rows from that schedule, build the Net Proceeds lines from the loan's charge setup,
' and turn those lines into a voucher. Each step keeps its rows in its own dataset (myDataSetLoan,
' myDataSetAmortization, myDataSetPDC, myDataSetTranDet, myDataSetTran and myDataSetTranDetCV) and
' saves them by calling EndEdit on its binding source and then Update on its adapter. Steps need
' an order: a saved loan (Loan_ID > 0) before a schedule, a schedule before PDCs and posting, and
' Net Proceeds lines before a voucher. Most actions stop silently for a user with neither admin
' status nor the add right, and when the Posted box is checked.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplicationStraight2New

    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' Appends PDC rows after the ones the loan already has, unlike ButtonCreatePDC_Click, which
    ' deletes and rebuilds them all. Users with neither admin status nor the add right leave with
    ' no message.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A posted loan is read-only here, and no message is shown.
    If CheckBoxPosted.Checked Then Exit Sub
    ' Every new check copies a schedule row, so a loan with no schedule is refused before any
    ' other check.
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' The starting check number and the account and bank fields are needed because every new row
    ' takes them.
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' This check guarantees that the CDbl calls on this text below cannot fail.
    If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the schedule is the opening balance; the new checks pay the rows after the
    ' existing checks.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + CDbl(TextBoxNumberCheckToIssue.Text) Then
      ' Example: a schedule of 13 rows (the opening row plus 12 payments) with 8 existing checks
      ' leaves room for 4 more. Asking for 4 gives 12 < 12, which is false, so it goes on; asking
      ' for 5 gives 12 < 13 and lands here.
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Zero checks are refused only after the room check, which a count of 0 always passes.
    If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      ' Answering No leaves before anything is changed.
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' The existing PDC rows tell where the new ones start in the schedule.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' The starting check number must be a whole number. Other text throws, the Catch shows
          ' the message, and no row is saved.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' CDbl followed by CInt lets text such as "3.0" be read as 3.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' Schedule row indexes run from existing+1 to existing+new. With 8 existing checks and 3
          ' new ones, rows 9, 10 and 11 are read. Row 0, the opening balance row, is never copied.
          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            ' The pay order, date, amount and principal/interest split of the schedule row become
            ' the check's fields.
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
              ' New checks carry no service fee, and the check amount is the schedule row's whole
              ' amount.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            ' Check numbers run on by one: a start of 1001 with 3 checks gives 1001, 1002 and
            ' 1003.
            check_number = check_number + 1
          Next
          ' Validate commits any value still in an edit control, and EndEdit commits the binding
          ' source, so Update writes every new row.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          ' The rows are reloaded from the database so the grid shows the saved rows.
          ' RefreshTotals then shows the Net Proceeds totals again.
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

    ' ButtonBank.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBank.Click
        ' Picks the GL account used as the voucher's bank (see SelectBank_Our).
        SelectBank_Our()
    End Sub


    Private Sub ButtonCalculateAmort_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort.Click
        ' Import Amortization: the amounts of the schedule created for this loan are replaced by
        ' those of a text file (one tab-separated line per payment), then saved.
        Try
            ' The same gate as the other edit actions: no admin status and no add right means no
            ' import.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The import dialog works on the schedule rows already there, so a loan with no rows
            ' is refused.
            If myDataSetAmortization.Tables.Count = 0 OrElse myDataSetAmortization.Tables(0).Rows.Count = 0 Then
                MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The dataset is passed by reference, so the dialog changes these very rows, and the
            ' Update below saves those changes.
            fImportAmortization.myDataSetAmortization_pass = myDataSetAmortization
            ' Cancelling the dialog saves nothing. Changes it may have made stay unsaved in the
            ' dataset.
            If fImportAmortization.ShowDialog() = DialogResult.OK Then
                myBindingSourceAmortization.EndEdit()
                myAdapterAmortization.Update(myDataSetAmortization.Tables(0))
                ' The header boxes take the regular amounts and the total the dialog returns, and
                ' RefreshTotals_Amortization then sums the rows themselves.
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
        ' The schedule routines convert these boxes directly, so a blank or zero loan amount is
        ' stopped here with focus on the box.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The number of payments is checked, but focus goes to the terms box.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' CalculateAmortization writes the schedule to the database. FillData_Amortization reloads
        ' it into the grid, and the totals are then summed from the reloaded rows.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCheckNumber.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonCheckNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click
        ' Loans marked "no check" skip check-number selection.
        If CheckBoxNocheck.Checked = True Then
            Exit Sub
        End If
        SelectCheckNumber()
    End Sub


    Private Sub ButtonCheckVoucher_Click(sender As Object, e As EventArgs) Handles ButtonCheckVoucher.Click
        ' Creates the voucher that releases the loan from its Net Proceeds lines (once per loan).
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' IDTran is set when AddNewCheckVoucher saves a voucher and cleared by Delete_CV, so there
        ' is at most one voucher per loan.
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The voucher's detail lines are copied from the Net Proceeds lines, so they must exist
        ' first.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' AddNewCheckVoucher sets the cursor back to the default in its Finally block.
        AddNewCheckVoucher()
        ' Loads the detail lines of the voucher just made into the voucher grid.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonCompute.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompute.Click
        ' ComputeNetProceed does nothing if this loan's own lines already exist, so clicking again
        ' adds no duplicate lines.
        ComputeNetProceed()
    End Sub

    ' ButtonCreatePDC.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click

        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        ' PDCs are copied from the schedule, so one is needed first.
        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' A starting check number, bank account and bank name are needed for every PDC row.
        If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' The text is compared with the payments (row 0 of the schedule is the opening balance)
        ' as a number, so this check runs before the empty and zero checks below.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < TextBoxNumberCheckToIssue.Text Then
            ' VB converts the text to a number for this comparison. With 13 schedule rows (12
            ' payments), "12" passes and "13" lands here.
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' Empty text never gets here because IsNumeric refused it above, so in practice this stops
        ' zero.
        If TextBoxNumberCheckToIssue.Text = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' Declared outside the Try so the Catch can roll back what the Try began.
        Dim myTransaction As MySqlTransaction = Nothing
        Try
            ' Leaving here ends the method before the transaction starts, so there is nothing to
            ' roll back.
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' Existing PDCs for the loan are deleted in one transaction with the save of the new
            ' rows, so if the save below fails, the loan keeps its PDCs.
            Dim myCommandPDCdelete As New MySqlCommand
            myCommandPDCdelete.Connection = myConn
            myTransaction = myConn.BeginTransaction()
            myCommandPDCdelete.Transaction = myTransaction
            myCommandPDCdelete.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommandPDCdelete.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommandPDCdelete.ExecuteNonQuery()
            myCommandPDCdelete.Dispose()

            With myDataSetAmortization.Tables(0)
                If .Rows.Count > 0 Then
                    ' Clear drops the local rows without marking them deleted, so the Update below
                    ' sends only the new inserts. The matching database rows were deleted just
                    ' above.
                    myDataSetPDC.Tables(0).Clear()
                    Dim bank_accountX As String = Trim(TextBoxBankAccount.Text)
                    Dim check_numberX As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
                    Dim idbankX As String = IDBankPDC
                    Dim ctr As Integer = 0
                    ' "4" gives 4 checks. A decimal entry is rounded by CInt (banker's rounding),
                    ' so "2.5" gives 2.
                    ctr = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

                    ' i starts at 1, so check i takes schedule row i, and row 0 (the opening
                    ' balance) is skipped.
                    For i = 1 To ctr
                        Dim pay_noX As String = ""
                        Dim check_dateX As String = ""
                        Dim check_amountX As Double = 0
                        Dim principalX, interestX As Double
                        principalX = 0
                        interestX = 0

                        ' These reads throw for a missing column or a DBNull that cannot convert.
                        ' That goes to the Catch, which rolls the delete back.
                        pay_noX = .Rows(i)("pay_order")
                        check_dateX = .Rows(i)("date_payment")
                        check_amountX = .Rows(i)("amount")
                        principalX = .Rows(i)("principal")
                        interestX = .Rows(i)("interest")
                        With myDataSetPDC.Tables(0)
                            Dim NewRowCheck As DataRow = .NewRow
                            NewRowCheck("pay_no") = pay_noX
                            NewRowCheck("idbank") = idbankX
                            NewRowCheck("bank_account") = bank_accountX
                            NewRowCheck("check_date") = check_dateX
                            NewRowCheck("check_number") = check_numberX
                            NewRowCheck("check_amount") = check_amountX
                            NewRowCheck("principal") = principalX
                            NewRowCheck("interest") = interestX
                            NewRowCheck("service_fee") = "0.00"
                            NewRowCheck("idloan") = Loan_ID
                            .Rows.Add(NewRowCheck)
                        End With

                        ' The starting number goes up by one per check, so numbers are
                        ' consecutive.
                        check_numberX += 1
                    Next
                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    ' The commit comes only after the new rows are saved, so the delete and the
                    ' inserts succeed or fail together.
                    myTransaction.Commit()
                    ' Clearing the reference stops the Catch from calling Rollback on a
                    ' transaction already committed if a later step throws.
                    myTransaction = Nothing

                    ' The PDC rows are reloaded from the database, and the Net Proceeds totals are
                    ' shown again.
                    FillData_PDC()
                    RefreshTotals()
                End If
            End With

        Catch ex As Exception
            ' The transaction exists only when the failure came after BeginTransaction.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonCreditAccount.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonCreditAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreditAccount.Click
        Add_CreditAccount_NetProceed()
    End Sub


    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' No table or no rows: nothing to delete, and no question is asked.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Delete marks each loaded row so that Update sends a DELETE. Rows already marked
            ' deleted are passed over.
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            ' Once these deletes are saved, no line has idloan_previous equal to Loan_ID, so
            ' ComputeNetProceed will build the lines again.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteItem.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItem.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            Dim msg As MsgBoxResult
            msg = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If msg = MsgBoxResult.Yes Then
                ' RemoveCurrent removes the row under the grid's cursor, and the Update that
                ' follows sends its DELETE.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                ' The delete is saved at once, and RefreshTotals then shows the new debit, credit
                ' and net proceeds.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteItemCheck.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonDeleteItemCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteItemCheck.Click
        DeleteItemCheck()
    End Sub

    ' ButtonDeleteVoucher.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click
        Delete_CV()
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
            ' The dialog returns the chosen released loan, its GL account, its client and the
            ' principal still owed.
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The owed principal is rounded to cents before it goes into both credit columns.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                ' The other loan's id goes into idloan_previous. ComputeNetProceed's duplicate
                ' test looks only for idloan_previous equal to Loan_ID, so this line does not stop
                ' it from running.
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                row("debit") = 0
                ' credit counts in RefreshTotals, so 5,000 owed lowers the net proceeds by 5,000.
                ' credit2 is the column AddNewCheckVoucher copies into the voucher.
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                ' The line is saved at once rather than with the loan.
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
        ' The report form is kept and reused, and it is made again only when missing or disposed.
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        ' The client's id, code and name as shown on this form set the statement's subject.
        fReportClientStatement.ShowDialog()
    End Sub


    Private Sub ButtonPromissory_Click(sender As Object, e As EventArgs) Handles ButtonPromissory.Click
        ' The promissory note of the saved loan, as the loan application is printed.
        If gbAdminStatus Or AddRight = True Then
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            fPrintingPromissoryNote.idloan_pass = Loan_ID
            fPrintingPromissoryNote.idclient_pass = Client_ID
            ' The note is dated with the server's date, not the workstation clock.
            fPrintingPromissoryNote.doc_date_pass = GetServerDate()
            fPrintingPromissoryNote.ShowDialog()
        End If
    End Sub

    ' ButtonRefresh.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click

        ' Loan_ID is 0 when no loan is loaded, and then there is nothing to reload.
        If Loan_ID = 0 Then Exit Sub
        RefreshLoan()
        MsgBox("Refresh successful.", MsgBoxStyle.Information)

    End Sub

    ' ButtonSelectBank.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try
            ' The chosen bank is kept in IDBankPDC, which PDC creation writes into each check
            ' row's idbank. Only the name is shown.
            If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonSelectDocNumber_Click(sender As Object, e As EventArgs) Handles ButtonSelectDocNumber.Click
        ' Gives an unposted loan another unused loan number; the old number is freed.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' A loan row must be loaded, since its iddoc_num is swapped.
            If myDataSetLoan.Tables.Count = 0 OrElse myDataSetLoan.Tables(0).Rows.Count = 0 Then Exit Sub
            ' The picker is told the document type so it lists unused numbers of this type only.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                ' Appending "" turns a DBNull id into an empty string, so a loan with no number
                ' compares as "".
                Dim old_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num") & ""
                Dim new_iddoc_num As String = fSelectDocumentUnused.iddoc_num_return
                ' An empty pick, or the number already held, changes nothing.
                If new_iddoc_num = "" Or new_iddoc_num = old_iddoc_num Then Exit Sub
                myDataSetLoan.Tables(0).Rows(0)("iddoc_num") = new_iddoc_num
                TextBoxLoanNumber.Text = fSelectDocumentUnused.doc_num_return
                ' The new number is marked used before the old one is freed. A loan that had no
                ' number frees nothing.
                DocumentUsed(new_iddoc_num)
                If old_iddoc_num <> "" Then DocumentUnUsed(old_iddoc_num)
                ' For a loan not yet saved (Loan_ID 0), the new number stays in the dataset row
                ' only.
                If Loan_ID > 0 Then
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonViewVoucher.Click: as in frmLoanApplication_ZALVATIA2
    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        ' CV_iddoc_num is set only while a voucher exists for the loan.
        If CV_iddoc_num <> "" Then
            Dim fSelectVoucher As New frmTranZALVATIA_View
            fSelectVoucher.iddoc_num_pass = CV_iddoc_num
            fSelectVoucher.ShowDialog()
            fSelectVoucher.Dispose()

            ' The loan is reloaded after the viewer closes.
            RefreshLoan()
        Else
            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Text)
        End If
    End Sub

    ' CheckBoxDeleteMultiSelect.CheckedChanged: as in frmLoanApplication_ZALVATIA2
    Private Sub CheckBoxDeleteMultiSelect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxDeleteMultiSelect.CheckedChanged
        ' Full-row selection fills SelectedRows, which the multi-row delete in DeleteItemCheck
        ' walks. In cell selection mode that collection stays empty.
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

    ' CheckBoxPosted.Click: as in frmLoanApplication_Restructure2
    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub


    Private Sub ComboBoxChargesType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChargesType1.SelectedIndexChanged
        ' A charge type the user picks brings its interest rate, terms and service rate; while the
        ' list is being bound (not focused) the loading code calls Enter_InterestRate itself.
        If Not ComboBoxChargesType1.Focused Then Exit Sub
        ' While binding runs, SelectedValue can be a DataRowView instead of the charge type id,
        ' and its ToString would not give the id.
        If ComboBoxChargesType1.SelectedValue Is Nothing OrElse TypeOf ComboBoxChargesType1.SelectedValue Is DataRowView Then Exit Sub
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue.ToString)
    End Sub

    ' DataGridViewPDC.CellEndEdit: as in frmLoanApplication_ZALVATIA2
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        With Me.DataGridViewPDC
            Dim interest_sum As Double = 0
            Dim principal As Double = 0
            Dim interest As Double = 0
            Dim service_fee As Double = 0

            ' A DBNull cell counts as 0. Each part is rounded to cents.
            principal = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            interest = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            service_fee = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)

            interest_sum = Math.Round(interest_sum + service_fee, 2)

            ' The check amount becomes principal + interest + service fee: 1,000 + 150 + 25 gives
            ' 1,175. This only changes the grid cell, and no save happens here.
            .CurrentRow.Cells("check_amount").Value = CDbl(principal + interest + service_fee)

        End With
    End Sub

    ' DataGridViewPDC.DoubleClick: as in frmLoanApplication_ZALVATIA2
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        With Me.DataGridViewPDC
            Dim drv As DataGridViewRow = .CurrentRow
            ' Only a double-click on the bank name cell opens the bank picker.
            If drv.Cells("bankname").Selected = True Then
                If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Application.DoEvents()

                    With myDataSetPDC.Tables(0)
                        ' The selected row's own DataRow, whether the grid is sorted or not.
                        CType(myBindingSourcePDC.Current, DataRowView).Row("idbank") = fSelectBankPDC.Idbank_return
                        CType(myBindingSourcePDC.Current, DataRowView).Row("bankname") = fSelectBankPDC.bankname_return
                    End With

                    ' The new bank is saved at once.
                    Me.Validate()
                    myBindingSourcePDC.EndEdit()
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                End If
            End If
        End With
    End Sub

    ' DataGridViewPDC.EditingControlShowing: as in frmLoanApplication_ZALVATIA2
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With Me.DataGridViewPDC
                Dim tb As TextBox = CType(e.Control, TextBox)
                ' The grid reuses one editing TextBox for many cells. Removing the handler first
                ' stops handlers from piling up and keeps the filter off columns it is not meant
                ' for.
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                ' Only the service fee and check amount cells are limited to decimal input.
                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ' DataGridViewPDC.KeyDown: as in frmLoanApplication_ZALVATIA2
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        Select Case e.KeyCode
            Case Keys.Enter
                With Me.DataGridViewPDC
                    Dim drv As DataGridViewRow = .CurrentRow
                    ' Enter on the bank name cell opens the same picker as a double-click.
                    If drv.Cells("bankname").Selected = True Then
                        If fSelectBankPDC.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Application.DoEvents()

                            With myDataSetPDC.Tables(0)
                                ' The selected row's own DataRow, whether the grid is sorted or not.
                                CType(myBindingSourcePDC.Current, DataRowView).Row("idbank") = fSelectBankPDC.Idbank_return
                                CType(myBindingSourcePDC.Current, DataRowView).Row("bankname") = fSelectBankPDC.bankname_return
                            End With

                            Me.Validate()
                            myBindingSourcePDC.EndEdit()
                            myAdapterPDC.Update(myDataSetPDC.Tables(0))
                        End If
                    End If
                End With
                ' Enter is suppressed on every cell, so it does not move the grid to the next row.
                e.SuppressKeyPress = True

        End Select
    End Sub


    Private Sub RadioButtonDiminishing_Click(sender As Object, e As EventArgs) Handles RadioButtonDiminishing.Click
        ' Diminishing interest is paid on the balance, so neither add-on nor deducted applies.
        RadioButtonStraight.Checked = False
        RadioButtonAddOn1.Checked = False
        RadioButtonDeductedInAdvance1.Checked = False
        ' Only diminishing loans can use the Declining box, and CalculateAmortization sends them
        ' to CalculateAmort_Declining.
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
        ' A deducted-in-advance choice is kept. If it is not chosen, add-on becomes the choice.
        If Not RadioButtonDeductedInAdvance1.Checked Then RadioButtonAddOn1.Checked = True
    End Sub

    ' TextBox1stHalf.KeyPress: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBox1stHalf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1stHalf.KeyPress
        ' Only digits and Backspace are kept, and any other key is cleared before it reaches the
        ' box.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> Keys.Back Then
            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBox1stHalf.Text, ".", CompareMethod.Text) <> 0 Then
                e.KeyChar = ""
            End If
        End If

        ' The text is regrouped with no decimals, as it stood before this key is added.
        If TextBox1stHalf.Text <> "" Then
            TextBox1stHalf.Text = FormatNumber(CDbl(TextBox1stHalf.Text), 0, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    ' TextBox1stHalf.Validating: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBox1stHalf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1stHalf.Validating
        If TextBox1stHalf.Text Is Nothing OrElse Not IsNumeric(TextBox1stHalf.Text) Then
            e.Cancel = True
            Exit Sub
        End If

        Dim paymentDay As Double = 0
        paymentDay = CDbl(TextBox1stHalf.Text)
        ' The first-half payment day must be 1 to 28, days that every month has. A non-number or
        ' 29 keeps focus in the box.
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

        Dim paymentDay As Double = 0
        paymentDay = CDbl(TextBox2ndHalf.Text)
        ' The second-half day may be 1 to 31. Example: 30 passes, and 0 keeps focus in the box.
        If Not (paymentDay >= 1 And paymentDay <= 31) Then e.Cancel = True
    End Sub

    ' TextBoxCheckNumberPDC.KeyPress: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
        ' On a posted loan the keys are not filtered.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
        ' Digits, Backspace (8) and the decimal point (46) are kept. A second point is cleared
        ' below.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then

            e.KeyChar = ""
        End If
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then

                e.KeyChar = ""

            End If
        End If
    End Sub


    Private Sub TextBoxInterestForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = "."c AndAlso Not TextBoxInterestForward.Text.Contains(".") Then Exit Sub
        ' Any other key is dropped: letters, a second point, or a sign.
        e.Handled = True
    End Sub

    ' TextBoxInterestRate.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.LostFocus
    ' Shown with 4 decimals when focus leaves: "12.5" becomes "12.5000".
    If IsNumeric(TextBoxInterestRate.Text) Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxInterestRate.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.TextChanged
    Try
      If Len(TextBoxInterestRate.Text) > 0 Then
        ' decimal_point is a field shared by the amount boxes. The shown code sets it only in
        ' TextBoxServiceFeeFixAmt_KeyPress, True when the caret is past the decimal point. While
        ' it is True, typing is not reformatted.
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' Setting Text runs this handler again. The caret is put just before the decimal part:
          ' in "1,234.0000" (10 characters) it goes to 10 - 5 = 5, before the point. Text that is
          ' not a number makes CDbl throw, and the Catch shows the error.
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
    ' An empty rate keeps focus in the box.
    If TextBoxInterestRate.Text = "" Then
      e.Cancel = True
    End If
  End Sub

    ' TextBoxLoanAmount.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.LostFocus
    ' Shown with 2 decimals and grouping when focus leaves: "1500" becomes "1,500.00".
    If IsNumeric(TextBoxLoanAmount.Text) Then TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxLoanAmount.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.TextChanged
    Try
      If Len(TextBoxLoanAmount.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' In "1,500.00" (8 characters) the caret goes to 8 - 3 = 5, just before the point.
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

    ' TextBoxNumberCheckToIssue.KeyPress: as in frmLoanApplication_ZALVATIA2
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        ' On a posted loan the keys are not filtered.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If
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
        ' An empty count keeps focus, so the PDC buttons get some number, though 0 is still
        ' refused there.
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
        ' "1500" becomes "1,500.00".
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
        ' "25000" becomes "25,000.00". Blank text became "0" above, so it shows "0.00".
        TextBoxSalary.Text = FormatNumber(CDbl(TextBoxSalary.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    ' TextBoxServiceFeeFixAmt.KeyPress: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeFixAmt.KeyPress
    Try
      ' Keys other than digits, Backspace (8) and the decimal point (46) are replaced by ChrW(0),
      ' so they are not typed.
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
          ' When the text is longer than two characters and a point is typed, the last two
          ' characters are selected.
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - max_float
          TextBoxServiceFeeFixAmt.SelectionLength = max_float
        End If
      End If

      Dim index, position As Integer
      ' InStr gives the 1-based position of the point, or 0 when there is none. SelectionStart is
      ' the 0-based caret position.
      index = InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text)
      position = TextBoxServiceFeeFixAmt.SelectionStart
      ' In "1,500.00" the point is at 6: a caret at 5 (before the point) gives False, so the
      ' TextChanged handlers reformat, and a caret at 6 gives True. With no point, index 0 always
      ' gives True.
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
    ' Shown with 2 decimals when focus leaves.
    If IsNumeric(TextBoxServiceFeeFixAmt.Text) Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxServiceFeeFixAmt.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.TextChanged
    Try
      If Len(TextBoxServiceFeeFixAmt.Text) > 0 Then
        ' The same reformatting as the loan amount box: 2 decimals, caret just before the point,
        ' skipped while decimal_point is True.
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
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
    ' The rate is shown with 4 decimals when focus leaves.
    If IsNumeric(TextBoxServiceFeeRate.Text) Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxServiceFeeRate.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeRate.TextChanged
    'Formats the TextBox while you type
    Try
      If Len(TextBoxServiceFeeRate.Text) > 0 Then
        ' The same reformatting as the interest rate box: 4 decimals, caret before the point.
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
      ' The fixed fee is the rate as a fraction of the loan: 2.5 on 50,000 gives 0.025 × 50,000 =
      ' 1,250.00, written into the fixed amount box.
      total_interest_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
      amount = CDbl(TextBoxLoanAmount.Text)
      ' Non-numeric rate or loan text throws. The Catch shows the message without setting
      ' e.Cancel, so focus can still leave.
      total_amount = Math.Round(amount * total_interest_rate, 2)
      TextBoxServiceFeeFixAmt.Text = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub


    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        ' An amount typed on a Net Proceeds line is saved at once and the totals shown again.
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            Dim col As String = dgvTranDet.Columns(e.ColumnIndex).Name
            ' Only the debit and credit columns are saved from here. debit2 and credit2, which the
            ' voucher copies, are not changed by this edit.
            If col <> "debit" And col <> "credit" Then Exit Sub
            ' A cleared amount is stored as 0 rather than left empty.
            If IsDBNull(dgvTranDet.Rows(e.RowIndex).Cells(col).Value) OrElse dgvTranDet.Rows(e.RowIndex).Cells(col).Value Is Nothing Then
                dgvTranDet.Rows(e.RowIndex).Cells(col).Value = 0
            End If
            myBindingSourceTranDet.EndEdit()
            ' Each edit is saved as soon as the cell is left.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub dgvTranDet_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        ' Debit and credit cells take amounts only.
        RemoveHandler e.Control.KeyPress, AddressOf dgvTranDet_AmountKeyPress
        ' The editing control is shared across columns, which is why the handler was removed first
        ' and is added back only for debit and credit cells.
        Dim col As String = dgvTranDet.Columns(dgvTranDet.CurrentCell.ColumnIndex).Name
        If col = "debit" Or col = "credit" Then
            AddHandler e.Control.KeyPress, AddressOf dgvTranDet_AmountKeyPress
        End If
    End Sub

    Private Sub dgvTranDet_AmountKeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' The sender is the cell's editing control, so the check for an existing point reads that
        ' cell's text.
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' F1Help: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.HalfMonthPaymentDays.vb)
    Private Sub F1Help()
        Try
            Dim child As frmHelp
            ' One help window only: an open MDI child with this title is brought forward instead
            ' of opening another.
            For Each ChildForm As Form In MDIParent1.MdiChildren
                If ChildForm.Text = "Help - Loan Application" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            child = New frmHelp
            ' The page is loaded from the manual folder under the application's startup path.
            child.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Loan Application.html"
            child.Text = "Help - Loan Application"
            child.MdiParent = MDIParent1
            child.Show()
            child.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' PostTran: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.StraightAmortization.vb)
    Private Sub PostTran()
        ' Posting and unposting need admin status or the add right and a saved loan.
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        Else
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
        End If
        Try
            If CheckBoxPosted.Checked Then
                'For UNPOST
                If gbAdminStatus = False Then
                    ' Only admins may unpost.
                    Exit Sub
                Else
                    ' Outside initial mode, TransactionLock on the document date blocks unposting
                    ' with no message.
                    If gbInitial_Mode = False And TransactionLock(Me.DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If

                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' EndEdit commits pending edits in the binding source before Update writes the
                    ' table. A failed save shows the loan posted again.
                    Try
                        myBindingSourceLoan.EndEdit()
                        Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    ' The loan's fields are made editable again before the loan is reloaded.
                    TableLayout_Enable()
                    RefreshLoan()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Text)
                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' The count is read from the database, so a schedule made but not in the grid
                    ' still counts. One with only the opening row does not count. Exit Try goes on
                    ' to the Finally block, which sets the cursor back.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Text)
                        Exit Try
                    End If
                    ' The released state is kept so a failed save can restore it.
                    Dim was_released As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    ' Posting always clears the Released box.
                    CheckBoxReleased.Checked = False
                    ' When SaveDataTable fails, both boxes go back to what they were, so the form
                    ' does not show a post that was not saved.
                    If SaveDataTable() = True Then
                        RefreshLoan()
                        TableLayout_Disable()
                        Cursor = Cursors.Default 'Change the cursor to default style.
                        MsgBox("Post successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = was_released
                    End If
                End If
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            ' The cursor is set back on every path, including Exit Try and errors.
            Cursor = Cursors.Default
        End Try
    End Sub

    ' FillData_Tran: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            ' Clearing the tables first makes Fill create a new table instead of merging rows into
            ' the old one. The other FillData methods do the same.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")

            ' The binding source gets the new table, because the old table object is gone.
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' FillData_TranDetCV: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub FillData_TranDetCV(ByVal id As Integer)
        Try
            ' Reloads the voucher detail lines of the voucher with the given idtran.
            myDataSetTranDetCV.Tables.Clear()
            myAdapterTranDetCV.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDetCV.Fill(myDataSetTranDetCV, "trandet")
            myBindingSourceTranDetCV.DataSource = myDataSetTranDetCV.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' FillData_Check: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub FillData_Check(ByVal id As Integer)
        Try
            ' Reloads the check rows of the given transaction id.
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' FillData_PDC: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub FillData_PDC()
        Try
            'CHECK
            myDataSetPDC.Tables.Clear()
            ' Reloads the PDC rows of the current loan.
            myAdapterPDC.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterPDC.Fill(myDataSetPDC, "pdc")
            myBindingSourcePDC.DataSource = myDataSetPDC.Tables(0)
            ' The grid is bound again because the table behind the binding source was replaced.
            DataGridViewPDC.DataSource = myBindingSourcePDC

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' Set_Proc_Check_Tran_Exist: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub Set_Proc_Check_Tran_Exist()
        Try
            ' The parameters are added here only, so this must run once before Check_Tran_Exist,
            ' which only sets the input and executes.
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure
            ' The input is a placeholder, and Check_Tran_Exist sets it on each call. @_tran_exist
            ' receives the procedure's result bit.
            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input
            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ' FillData_TranDet: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.NetProceeds.vb)
    Private Sub FillData_TranDet(id As Integer)
        Try
            ' Reloads the Net Proceeds lines whose idloan matches the given id.
            myDataSetTranDet.Tables.Clear()

            myAdapterTranDet.SelectCommand.Parameters("@idloan").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)

            ' The grid is bound again to the binding source that holds the new table.
            dgvTranDet.DataSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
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
                ' Deleted rows are skipped, because reading their values throws.
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Each total is added only when its column exists and the value is not DBNull, so
                ' a schedule without a service column totals 0 service.
                If row.Table.Columns.Contains("principal") AndAlso Not IsDBNull(row("principal")) Then Total_Principal += CDbl(row("principal"))
                If row.Table.Columns.Contains("interest") AndAlso Not IsDBNull(row("interest")) Then Total_Interest += CDbl(row("interest"))
                If row.Table.Columns.Contains("service") AndAlso Not IsDBNull(row("service")) Then Total_Service += CDbl(row("service"))
                If row.Table.Columns.Contains("amount") AndAlso Not IsDBNull(row("amount")) Then Total_Amort += CDbl(row("amount"))
            Next
        End If
        ' Rounded to cents before display, so sums of many small doubles show cleanly.
        TextBoxTotalPrincipal.Text = FormatNumber(Math.Round(Total_Principal, 2), 2)
        TextBoxTotalInterest.Text = FormatNumber(Math.Round(Total_Interest, 2), 2)
        TextBoxTotalService.Text = FormatNumber(Math.Round(Total_Service, 2), 2)
        TextBoxTotalAmort.Text = FormatNumber(Math.Round(Total_Amort, 2), 2)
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
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Only debit and credit count here. A line that carries only debit2 or credit2 (a
                ' charge that does not affect net proceeds) adds nothing.
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        ' Example: a principal debit of 106,000 and credits of 6,000 interest and 1,500 fees give
        ' a net of 98,500.
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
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
        ' A non-numeric box counts as 0, so the result is 0 rather than an error.
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' Example of a YEAR rate: 100,000 at 12% over 6 MONTH terms gives 100,000 × 0.12 × 0.5 =
        ' 6,000, and over 90 DAY terms gives 0.25 of a year, 3,000.
        If interest_type = "YEAR" Then
            Select Case terms_type
                Case "MONTH"
                    terms = terms / 12
                Case "DAY"
                    terms = terms / 360
            End Select
        End If
        ' For any other interest type, the rate applies per term unit: 2% over 6 terms on 100,000
        ' gives 12,000.
        Return Math.Round(loan * rate * terms, 2)
    End Function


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
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            ' The payment count is the number in the payments box, not the terms.
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            ' Only a yearly rate with monthly terms is made monthly. Other pairs use the rate as
            ' entered, per payment.
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            If n > 0 Then
                ' With no interest the payment is a plain share: 120,000 over 12 payments gives
                ' 10,000.
                If rate = 0 Then
                    payment = loan / n
                Else
                    ' Pmt with the loan as a negative present value gives a positive payment.
                    ' Example: 100,000 at 1% a month over 12 payments gives 8,884.88.
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            ' Any conversion or Pmt error shows 0.00 instead of a message.
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

    ' SelectBank_Our: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            ' A bank is picked only when there are Net Proceeds lines for the voucher.
            If Me.dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' IDBank is set to 0 and the GL id is kept in IDBankGL. SelectCheckNumber refuses
                ' while IDBank is 0.
                IDBank = 0
                IDBankGL = CInt(fSelectGL.Idgl4_return)
                TextBoxBank.Text = fSelectGL.gl4_name_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the schedule the loan asks for: straight (add-on or deducted interest), or
    ''' diminishing, where the Declining box picks the declining-balance schedule.
    ''' </summary>
    Private Sub CalculateAmortization()
        ' Diminishing loans go to CalculateAmort_Declining. Every other loan uses the straight
        ' schedule.
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight_ORIG2()
        End If
    End Sub

    ' SelectCheckNumber: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub SelectCheckNumber()
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If Me.dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            ' A check number is chosen within a bank, so IDBank must be set first.
            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)
                Exit Sub
            End If

            fSelectCheckNumber.idbank_our_pass = IDBank

            If fSelectCheckNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                ' The chosen check's id goes to IDCheck, which Delete_CV later passes to
                ' ReSet_CheckUsed.
                IDCheck = CInt(fSelectCheckNumber.idcheck_num_return)
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ComputeNetProceed: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.NetProceeds.vb)
    Private Sub ComputeNetProceed()
        ' The table, adapter and command are made before the Try so the Finally block can dispose
        ' of them on every path.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            ' A loan not yet saved gets no lines.
            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                ' The lines are built in this order: one debit for the loan account, then one line
                ' per open charge of the loan's charge type. Each line is saved as it is added.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim principal_amount As Double = 0.0
                ' This amount is the loan amount, plus the add-on interest when interest is added
                ' on (see ComputePrincipalAmount).
                principal_amount = ComputePrincipalAmount()

                'debit Loan Principal Receivable 
                Dim row3 As DataRow
                ' This is the loan account's own line, taking the loan's GL, client and document
                ' number.
                row3 = myDataSetTranDet.Tables(0).NewRow

                row3 = myDataSetTranDet.Tables(0).NewRow
                row3("idloan") = Loan_ID
                ' idloan_previous = Loan_ID marks the line as this loan's own, and that is what
                ' the duplicate test above looks for.
                row3("idloan_previous") = Loan_ID
                row3("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")
                row3("doc_num_ar") = Nothing
                row3("idgl4") = myDataSetLoan.Tables(0).Rows(0)("idgl4")
                row3("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                row3("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                row3("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                row3("gl4_code") = myDataSetLoan.Tables(0).Rows(0)("gl4_code")
                row3("gl4_name") = myDataSetLoan.Tables(0).Rows(0)("gl4_name")
                ' Both pairs are set: debit counts in the net proceeds totals, and debit2 is what
                ' the voucher copies.
                row3("debit") = principal_amount
                row3("debit2") = principal_amount
                row3("credit") = 0
                row3("credit2") = 0
                myDataSetTranDet.Tables(0).Rows.Add(row3)

                'get interest code
                Dim info1 As New GL_INFO
                ' The loan GL's interest and service codes are copied out here. info1 is reused
                ' for each charge below, and each charge's idgl4 is compared with these two codes.
                info1 = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0)("idgl4"))
                Dim interest_code As String = info1.interest_code
                Dim service_code As String = info1.service_code

                'retrieve charges setup
                Dim charges_type_id As String
                ' Only the charges of the loan's own charge type are read.
                charges_type_id = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")

                cmd.Connection = myConn
                ' Only open charges (closed = '0') are read. LEFT JOIN keeps a charge whose GL row
                ' is missing.
                cmd.CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name FROM loan_charges lc " &
                                  "LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " &
                                  "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                cmd.Parameters.AddWithValue("@idloan_charges_type", charges_type_id)
                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt
                    If .Rows.Count > 0 Then
                        Dim terms As Decimal = 0.0
                        Dim loan_amount As Double = 0.0
                        ' The terms and amount come from the saved loan row, not the text boxes.
                        terms = myDataSetLoan.Tables(0).Rows(0)("terms")
                        loan_amount = myDataSetLoan.Tables(0).Rows(0)("loan_amount")

                        For i As Integer = 0 To .Rows.Count - 1
                            Dim charge_amount As Double = 0.0
                            Dim percent As Decimal = 0.0

                            Dim debit As Boolean = False
                            Dim idgl4 As String = ""
                            Dim gl4_name As String = ""
                            Dim interest_rate As Boolean = False
                            Dim net_proceed As Boolean = False

                            debit = .Rows(i)("debit")
                            idgl4 = .Rows(i)("idgl4")
                            ' The query uses a LEFT JOIN. A charge whose idgl4 has no gl4 row
                            ' gives a NULL gl4_name, which leaves the name empty.
                            If Not IsDBNull(.Rows(i)("gl4_name")) Then gl4_name = .Rows(i)("gl4_name")

                            ' A stored percent of 1.5 becomes 0.015, rounded to 4 places.
                            percent = Math.Round(CDec(.Rows(i)("percent")) / 100, 4)
                            ' This is the base amount. For a percentage charge it is loan ×
                            ' percent, 100,000 × 0.015 = 1,500; otherwise it is the fixed amount.
                            ' Some branches below compute it again.
                            If CBool(.Rows(i)("percentage")) = True Then
                                charge_amount = Math.Round(loan_amount * percent, 2)
                            Else
                                charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                            End If

                            ' info1 now describes this charge's GL: its code, name, debit flag and
                            ' account flag.
                            info1 = GetGLCodeName(idgl4)

                            If IsDBNull(.Rows(i)("interest_rate")) = False Then
                                interest_rate = .Rows(i)("interest_rate")
                            End If

                            If IsDBNull(.Rows(i)("net_proceed")) = False Then
                                net_proceed = .Rows(i)("net_proceed")
                            End If

                            ' days_divisor is a field, so it is reset for each charge so that a
                            ' divisor left by an earlier charge is not reused.
                            days_divisor = 0
                            If IsDBNull(.Rows(i)("days_divisor")) = False Then
                                days_divisor = CInt(.Rows(i)("days_divisor"))
                            End If

                            ' A charge whose GL is flagged debit takes this branch. Any other
                            ' charge takes the account-register branch below.
                            If CBool(info1.debit) = True Then
                                'insert new row
                                Dim row2 As DataRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2("idloan") = Loan_ID
                                row2("doc_num_ar") = Nothing
                                row2("idgl4") = .Rows(i)("idgl4")
                                row2("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                row2("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                row2("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                row2("gl4_code") = info1.gl4_code
                                row2("gl4_name") = info1.gl4_name

                                ' When the loan GL has an interest or service code and this charge
                                ' is one of them, the line is tied to this loan. Its percentage is
                                ' then scaled by the term: DAY is terms/360, MONTH is terms/12 and
                                ' YEAR is terms as given. Example: 1.5% on 100,000 for 6 months
                                ' gives 750. Any other terms_type keeps the base amount.
                                If (interest_code <> "" Or service_code <> "") Then
                                    If idgl4 = interest_code Or idgl4 = service_code Then
                                        row2("idloan_previous") = Loan_ID
                                        row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                        'compute again
                                        If CBool(.Rows(i)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    charge_amount = Math.Round(loan_amount * percent * terms, 2)
                                            End Select
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If

                                    Else

                                        If CBool(.Rows(i)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                Case "MONTH"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms), 2)
                                            End Select
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    End If
                                Else
                                    ' With no interest or service codes, a charge flagged
                                    ' interest_rate is scaled by the term. Other percentage
                                    ' charges stay flat.
                                    If interest_rate = True Then
                                        If CBool(.Rows(i)("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    ' Unlike the 360 used above, this DAY case divides
                                                    ' by the charge's own days_divisor (360 without one).
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                Case "YEAR"
                                                    charge_amount = Math.Round(loan_amount * percent * (terms), 2)
                                            End Select
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    Else
                                        ' A fixed-amount charge here keeps the base amount from
                                        ' above.
                                        If CBool(.Rows(i)("percentage")) Then charge_amount = Math.Round(loan_amount * percent, 2)
                                    End If
                                End If

                                ' The charge's own debit flag picks the side. When net_proceed is
                                ' False, only debit2 or credit2 is set, so the amount goes to the
                                ' voucher but not to the net proceeds totals. Example: a 1,500
                                ' credit charge lowers net proceeds only when net_proceed is True.
                                If CBool(.Rows(i)("debit")) = True Then
                                    If net_proceed = False Then
                                        row2("debit") = 0
                                        row2("credit") = 0
                                        row2("debit2") = charge_amount
                                        row2("credit2") = 0
                                    Else
                                        row2("debit") = charge_amount
                                        row2("credit") = 0
                                        row2("debit2") = charge_amount
                                        row2("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        row2("debit") = 0
                                        row2("credit") = 0
                                        row2("debit2") = 0
                                        row2("credit2") = charge_amount
                                    Else
                                        row2("debit") = 0
                                        row2("credit") = charge_amount
                                        row2("debit2") = 0
                                        row2("credit2") = charge_amount
                                    End If
                                End If

                                ' Each line is saved as soon as it is added.
                                myDataSetTranDet.Tables(0).Rows.Add(row2)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Else
                                ' For a GL flagged account, the client's account register entry
                                ' for that GL is looked up so the line can settle it.
                                Dim account_register_info As New ACCOUNT_REGISTER_ITEMS
                                If CBool(info1.account) = True Then
                                    account_register_info = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0)("idclient"), .Rows(i)("idgl4"))
                                End If

                                'insert new row
                                Dim row2 As DataRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2 = myDataSetTranDet.Tables(0).NewRow
                                row2("idloan") = Loan_ID
                                ' In VB, a string compared with Nothing also matches "". An empty
                                ' doc_num therefore counts as no entry. A found entry links the
                                ' line and keeps the base amount.
                                If account_register_info.doc_num <> Nothing Then
                                    row2("idaccount_register") = account_register_info.idaccount_register
                                    row2("doc_num_ar") = account_register_info.doc_num
                                Else
                                    If (interest_code <> "" Or service_code <> "") Then
                                        ' The interest charge is scaled by the term, as in the
                                        ' debit branch.
                                        If idgl4 = interest_code Then
                                            row2("idloan_previous") = Loan_ID
                                            row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            'compute again
                                            If CBool(.Rows(i)("percentage")) = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        charge_amount = Math.Round(loan_amount * percent * (terms / 360), 2)
                                                    Case "MONTH"
                                                        charge_amount = Math.Round(loan_amount * percent * (terms / 12), 2)
                                                    Case "YEAR"
                                                        charge_amount = Math.Round(loan_amount * percent * terms, 2)
                                                End Select
                                            Else
                                                charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If

                                        ElseIf idgl4 = service_code Then
                                            row2("idloan_previous") = Loan_ID
                                            row2("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0)("doc_num")

                                            'compute again
                                            If CBool(.Rows(i)("percentage")) = True Then
                                                Select Case terms_type
                                                    Case "DAY"
                                                        ' The service charge is never scaled by the term:
                                                        ' 1.5% on 100,000 is 1,500 for any terms_type.
                                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                                    Case "MONTH"
                                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                                    Case "YEAR"
                                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                                End Select
                                            Else
                                                charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                            End If

                                        ElseIf CBool(.Rows(i)("percentage")) = True Then
                                            charge_amount = Math.Round(loan_amount * percent, 2)
                                        Else
                                            charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                        End If
                                    ElseIf CBool(.Rows(i)("percentage")) = True Then
                                        charge_amount = Math.Round(loan_amount * percent, 2)
                                    Else
                                        charge_amount = Math.Round(CDbl(.Rows(i)("amount")), 2)
                                    End If
                                End If

                                row2("idgl4") = .Rows(i)("idgl4")
                                row2("idclient") = myDataSetLoan.Tables(0).Rows(0)("idclient")
                                row2("client_code") = myDataSetLoan.Tables(0).Rows(0)("client_code")
                                row2("account_name") = myDataSetLoan.Tables(0).Rows(0)("account_name")
                                row2("gl4_code") = info1.gl4_code
                                row2("gl4_name") = info1.gl4_name

                                ' Here both pairs are set on the same side, so every line from
                                ' this branch counts in the net proceeds.
                                If CBool(.Rows(i)("debit")) = True Then
                                    row2("debit") = charge_amount
                                    row2("credit") = 0
                                    row2("debit2") = charge_amount
                                    row2("credit2") = 0
                                Else
                                    row2("debit") = 0
                                    row2("credit") = charge_amount
                                    row2("debit2") = 0
                                    row2("credit2") = charge_amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(row2)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            End If

                        Next
                    End If

                    ' This saves again even when the charge type has no open charges, which covers
                    ' the loan's own line. MoveLast then selects the last line.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myBindingSourceTranDet.MoveLast()
                End With

                RefreshTotals()
                ' The loan is reloaded after the lines are saved.
                RefreshLoan()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Disposed of on every path, including the early exits inside the Try.
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' DeleteItemCheck: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.HalfMonthPaymentDays.vb)
    Private Sub DeleteItemCheck()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetPDC.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item(s)?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' With multi-select, every selected grid row is deleted. Otherwise only the
                ' current row is.
                If Me.CheckBoxDeleteMultiSelect.Checked Then
                    If Me.DataGridViewPDC.SelectedRows.Count > 0 Then
                        For Each row As DataGridViewRow In DataGridViewPDC.SelectedRows
                            ' Each selected row is made current by its index and removed. All the
                            ' deletes are written by one Update after the loop.
                            myBindingSourcePDC.Position = row.Index
                            myBindingSourcePDC.RemoveCurrent()
                        Next
                        myBindingSourcePDC.EndEdit()
                        myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    End If
                Else
                    ' The single delete is saved at once.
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

    ' Delete_CV: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub Delete_CV()
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Dim myCommandTran As New MySqlCommand
        Try
            ' CV_iddoc_num is empty when the loan has no voucher.
            If CV_iddoc_num <> "" Then
                If MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then

                    myCommandTran.Connection = myConn
                    ' This deletes the voucher header by IDTran, outside any transaction. The
                    ' steps below then undo the loan's links one by one.
                    myCommandTran.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    myCommandTran.Parameters.AddWithValue("@idtran", IDTran)
                    myCommandTran.ExecuteNonQuery()

                    ' The voucher's document number goes back to unused.
                    DocumentUnUsed(CV_iddoc_num)

                    ' The loan row loses its voucher link, and the change is saved at once.
                    myDataSetLoan.Tables(0).Rows(0)("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ' The voucher's check is passed to ReSet_CheckUsed.
                    ReSet_CheckUsed(IDCheck)

                    ' The ids are cleared, so ButtonCheckVoucher's IDTran > 0 test no longer
                    ' blocks a new voucher.
                    IDTran = Nothing
                    IDBank = Nothing
                    IDBankGL = Nothing
                    IDCheck = Nothing
                    CV_iddoc_num = ""

                    TextBoxBank.Text = ""
                    TextBoxCheckNumber.Text = ""
                    TextBoxCVDocNum.Text = ""

                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If
            Else
                MsgBox("No voucher to delete.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommandTran.Dispose()
        End Try
    End Sub


    ''' <summary>True when the loan already has a schedule (rows in amort).</summary>
    Private Function Check_AmortizationExist() As Boolean
        ' Only payment rows count. The opening row (pay_order 0) alone means no schedule.
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM amort WHERE idloan=@idloan AND pay_order > 0", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        ' COUNT(*) always returns a number, so CInt does not meet a DBNull. This needs myConn
        ' open.
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function


    ' The GL account picker the bank (GL) button opens, as in frmLoanApplicationStraight_CMDM.
    Dim fSelectGL As New frmSelectGL

    ' CalculateAmort_Straight_ORIG2: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.AlternateStraightAmortization.vb)
    Private Sub CalculateAmort_Straight_ORIG2()
        Dim c As MySqlCommand = New MySqlCommand
        Dim amortization As Double = 0.00
        Dim first_day_month As Integer = 0
        Try

            ' Builds the straight schedule: one opening row, then one row per payment, with the
            ' last row taking the rounding. It then saves the regular amounts and the maturity on
            ' the loan. All of it runs in one transaction.
            Cursor = Cursors.WaitCursor
            Dim dategranted As Date = DateTimePickerDateGranted.Value
            Dim firstpayment As Date = DateTimePickerFirstPayment.Value
            ' The first payment's day is kept so monthly dates can return to it after a short
            ' month.
            first_day_month = firstpayment.Day

            c.Connection = myConn
            ' The transaction is begun with SQL on myConn and ended the same way with COMMIT or
            ' ROLLBACK, so every statement must use this command's connection.
            c.CommandText = "START TRANSACTION"
            c.ExecuteNonQuery()


            ' Clearing the old rows first means running this again replaces the schedule instead
            ' of adding a second set of pay_order rows. A failure below rolls it back.
            c.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            c.Parameters.Clear()
            c.Parameters.AddWithValue("@idloan", Loan_ID)
            c.Parameters.AddWithValue("@idproject", ProjectID)
            c.ExecuteNonQuery()
            ' Blank or non-numeric text makes these implicit conversions throw, which lands in the
            ' Catch below and rolls the delete back.
            Dim total_loan_amount As Double = TextBoxLoanAmount.Text
            Dim total_loan As Double = 0.00
            Dim interest_rate As Double = 0.00
            Dim addon_int As Double = Math.Round(CDbl(TextBoxInterestRate.Text) / 100, 4)
            Dim deducted_int As Double = 0.00
            Dim addon As String = ""
            Dim deducted As String = ""
            Dim total_service_fee As Double = 0.00
            ' The service fee rate as a fraction: 2 becomes 0.02.
            Dim amortzero As Double = CDbl(TextBoxServiceFeeRate.Text) / 100


            Dim principal_amount As Double = 0.00

            ' loanamount stays the entered amount. total_loan_amount becomes the running balance.
            Dim loanamount As Double = TextBoxLoanAmount.Text

            Dim a_terms As Double = TextBoxTerms.Text
            Dim a_no_payment As Double = TextBoxNumberPayment.Text
            Dim a_sf_added As Boolean = CheckBoxServiceFeeAmortize.Checked

            Dim my_amortization As Double = 0.00
            Dim my_principal As Double = 0.00
            Dim my_interest As Double = 0.00
            Dim my_sf_amount As Double = 0.00

            ' Deducted interest is taken out in advance. Its total depends on the mode of payment.
            If RadioButtonDeductedInAdvance1.Checked = True Then
                Select Case ComboBoxModePayment.Text
                    Case "DAILY"
                        ' DAILY and LUMPSUM: 2% on 100,000 over 90 days gives 100,000 × 0.02 × 12
                        ' × 0.25 = 6,000.
                        deducted_int = loanamount * addon_int * 12 * (a_terms / 360)   'total deducted int
                    Case "MONTHLY"
                        deducted_int = loanamount * addon_int * a_terms   'total deducted int
                    Case "WEEKLY"
                        deducted_int = loanamount * addon_int * a_terms   'total deducted int
                    Case "SEMI-MONTHLY"
                        deducted_int = loanamount * addon_int * a_terms   'total deducted int
                    Case "QUARTERLY"
                        ' QUARTERLY, SEMI-ANNUAL and ANNUAL multiply the terms by 12. MONTHLY,
                        ' WEEKLY and SEMI-MONTHLY use the terms as given: 2% × 6 on 100,000 gives
                        ' 12,000. Any other mode leaves 0.
                        deducted_int = loanamount * addon_int * a_terms * 12  'total deducted int
                    Case "SEMI-ANNUAL"
                        deducted_int = loanamount * addon_int * a_terms * 12  'total deducted int
                    Case "ANNUAL"
                        deducted_int = loanamount * addon_int * a_terms * 12  'total deducted int
                    Case "LUMPSUM"
                        deducted_int = loanamount * addon_int * 12 * (a_terms / 360)   'total deducted int
                End Select

                ' The rows carry no interest in this mode. The deducted interest appears only in
                ' the header's per-payment interest below.
                interest_rate = 0.00                   'rate per payment
                ' 100,000 over 6 payments gives 16,666.67.
                principal_amount = Math.Round(loanamount / CDbl(TextBoxNumberPayment.Text), 2)  'principal amount
                amortization = Math.Round(principal_amount + interest_rate, 2)  'amortization
                addon = "0"
                deducted = "1"

                my_amortization = amortization
                my_principal = principal_amount
                ' The header interest is the deducted total per payment: 12,000 / 6 = 2,000.
                my_interest = Math.Round((deducted_int / a_no_payment), 2)
                ' The fee per payment: 100,000 × 0.02 / 6 = 333.33.
                my_sf_amount = Math.Round(((loanamount * amortzero) / a_no_payment), 2)
                total_service_fee = my_sf_amount

                ' my_sf_amount is zeroed so the rows and the header show no service fee when it is
                ' not amortized. When it is, the balance starts at loan + fee, which the rows pay off,
                ' and the regular amortization includes the fee.
                If a_sf_added = False Then my_sf_amount = 0
                ' With the fee amortized, each row pays 16,666.67 + 333.33 = 17,000.00, and the
                ' balance starts at 102,000.
                If a_sf_added Then
                    my_amortization = Math.Round(principal_amount + my_sf_amount, 2)
                    total_loan_amount = Math.Round(loanamount + (loanamount * amortzero), 2)
                End If
            Else

                ' The add-on interest follows the rate and term units (a yearly rate over months or
                ' days, or a rate per term unit), as Compute_TotalInterest gives it.
                deducted_int = Compute_TotalInterest()

                ' The add-on interest per payment: 6,000 / 6 = 1,000.
                interest_rate = Math.Round(deducted_int / a_no_payment, 2)           'rate per payment
                principal_amount = Math.Round(loanamount / a_no_payment, 2)  'principal amount
                my_sf_amount = Math.Round(((loanamount * amortzero) / a_no_payment), 2)
                total_service_fee = my_sf_amount
                ' Example: 100,000 at 12% a year, 6 months, 6 payments, 2% fee amortized gives
                ' 16,666.67 + 1,000 + 333.33 = 18,000.00 a row, from a balance of 108,000. Without
                ' the fee it is 17,666.67 a row from 106,000.
                If a_sf_added = True Then
                    amortization = Math.Round(principal_amount + interest_rate + my_sf_amount, 2)  'amortization
                    total_loan_amount = Math.Round(loanamount + deducted_int + (loanamount * amortzero), 2)
                Else
                    amortization = Math.Round(principal_amount + interest_rate, 2)  'amortization
                    total_loan_amount = Math.Round(loanamount + deducted_int, 2)
                End If
                addon = "1"
                deducted = "0"
                my_amortization = amortization
                my_principal = principal_amount
                my_interest = interest_rate
                ' When the fee is not amortized, the rows and the header carry no fee.
                If a_sf_added = False Then my_sf_amount = 0
            End If


            ' total_loan keeps the starting balance for the header, because total_loan_amount
            ' falls with each row.
            total_loan = total_loan_amount


            ' The opening row, pay_order 0, is dated the grant date, has zero amounts, and carries
            ' the starting balance.
            c.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            c.Parameters.Clear()
            c.Parameters.AddWithValue("@idproject", ProjectID)
            c.Parameters.AddWithValue("@idloan", Loan_ID)
            c.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            c.Parameters.AddWithValue("@balance", total_loan_amount)
            c.ExecuteNonQuery()

            Dim bFirst_15th_payment As Boolean = False
            ' For semi-monthly loans this flag picks whether the next date is the 15th (True) or
            ' the month end. A first payment on or before the 15th starts with the 15th.
            If first_day_month <= 15 Then bFirst_15th_payment = True

            ' full_30th holds "15", the day used for mid-month dates, and full_last holds "31",
            ' replaced by the month's last day when the month is shorter. full_15th is True only
            ' for the first row.
            Dim full_30th As String = "15"
            Dim full_last As String = "31"
            Dim full_15th As Boolean = True

            ' The first row keeps the first payment date (semi-monthly moves it to its 15th or month
            ' end); every later row moves the date one period on before it is written. The row for i
            ' equal to the number of payments is the last one and also updates the header.
            For i As Integer = 1 To a_no_payment
                ' The last row is written here and the loop then exits.
                If i = a_no_payment Then
                    ' A single-payment loan keeps the first payment date even when semi-monthly.
                    ' Otherwise the date moves one period, as for the other rows.
                    If a_no_payment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                firstpayment = firstpayment.AddDays(1)
                            Case "MONTHLY"
                                firstpayment = firstpayment.AddMonths(1)
                                ' Monthly dates go back to the first payment's day when the month
                                ' has it, or else to its last day. Jan 31 gives Feb 28 or 29, then
                                ' Mar 31.
                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString) = False Then  'daytime 31
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                    tempDateFP = tempDateFP.AddMonths(1)
                                    tempDateFP = tempDateFP.AddDays(-1)
                                    firstpayment = tempDateFP
                                Else
                                    firstpayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString)
                                End If

                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Dates alternate: the 15th of the date's month, with one month
                                ' added after the first row, then that month's 31st or last day.
                                If bFirst_15th_payment Then
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_30th & "-" & Year(firstpayment).ToString)
                                    If full_15th = False Then tempDateFP = tempDateFP.AddMonths(1)
                                    firstpayment = tempDateFP
                                Else
                                    If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString) = False Then
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                        If full_15th = False Then tempDateFP = tempDateFP.AddMonths(1)
                                        tempDateFP = tempDateFP.AddDays(-1)
                                        firstpayment = tempDateFP
                                    Else
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString)
                                        firstpayment = tempDateFP
                                    End If
                                End If

                            Case "QUARTERLY"
                                firstpayment = firstpayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                firstpayment = firstpayment.AddMonths(6)
                            Case "ANNUAL"
                                firstpayment = firstpayment.AddMonths(12)
                            Case "LUMPSUM"
                                firstpayment = firstpayment.AddDays(a_terms)
                        End Select
                    End If


                    If a_sf_added = True Then
                        ' The last row takes the rounding: its principal is cut or raised so its
                        ' amount equals the balance left. Example: 100,000 in 3 interest-free
                        ' payments gives 33,333.33 twice, leaving 33,333.34, which the last row
                        ' pays, so the balance ends at 0.
                        principal_amount = Math.Round(principal_amount - ((principal_amount + interest_rate + my_sf_amount) - total_loan_amount), 2)
                        total_loan_amount = Math.Round((total_loan_amount - principal_amount - interest_rate - my_sf_amount), 2)
                        amortization = Math.Round(principal_amount + interest_rate + my_sf_amount, 2)
                    Else
                        principal_amount = Math.Round(principal_amount - ((principal_amount + interest_rate) - total_loan_amount), 2)
                        total_loan_amount = Math.Round((total_loan_amount - principal_amount - interest_rate), 2)
                        amortization = Math.Round(principal_amount + interest_rate, 2)
                    End If

                    ' The last row uses the same columns as the other payment rows.
                    c.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@idproject", ProjectID)
                    c.Parameters.AddWithValue("@idloan", Loan_ID)
                    c.Parameters.AddWithValue("@pay_order", i)
                    c.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    c.Parameters.AddWithValue("@amount", amortization)
                    c.Parameters.AddWithValue("@service", my_sf_amount)
                    c.Parameters.AddWithValue("@interest", interest_rate)
                    c.Parameters.AddWithValue("@principal", principal_amount)
                    c.Parameters.AddWithValue("@balance", total_loan_amount)
                    c.ExecuteNonQuery()

                    ' The last payment date is the maturity.
                    Dim maturity As Date = firstpayment

                    ' The header gets the starting balance and the regular per-row amounts, not
                    ' the adjusted last row. addon and deducted record the interest method.
                    c.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@total_loan_amount", total_loan)
                    c.Parameters.AddWithValue("@amortization", CDbl(my_amortization))
                    c.Parameters.AddWithValue("@principal", CDbl(my_principal))
                    c.Parameters.AddWithValue("@interest", CDbl(my_interest))
                    c.Parameters.AddWithValue("@service_fee", my_sf_amount)
                    c.Parameters.AddWithValue("@maturity", Format(maturity, "yyyy-MM-dd"))
                    c.Parameters.AddWithValue("@addon", addon)
                    c.Parameters.AddWithValue("@deducted", deducted)
                    c.Parameters.AddWithValue("@idloan", Loan_ID)
                    c.ExecuteNonQuery()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit For
                Else
                    ' The first row keeps the chosen first payment date. Semi-monthly moves even
                    ' the first row, to its 15th or month end.
                    If i > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                firstpayment = firstpayment.AddDays(1)
                            Case "MONTHLY"
                                firstpayment = firstpayment.AddMonths(1)

                                ' This monthly date rule is the same as the one for the last row
                                ' above.
                                If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString) = False Then  'daytime 31
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                    tempDateFP = tempDateFP.AddMonths(1)
                                    tempDateFP = tempDateFP.AddDays(-1)
                                    firstpayment = tempDateFP
                                Else
                                    firstpayment = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & first_day_month & "-" & Year(firstpayment).ToString)
                                End If
                            Case "WEEKLY"
                                firstpayment = firstpayment.AddDays(7)
                            Case "SEMI-MONTHLY"
                                ' Example of a first payment on Mar 10: Mar 15, Mar 31, Apr 15,
                                ' Apr 30. A first payment on Mar 20 starts on Mar 31, then Apr 15.
                                If bFirst_15th_payment Then
                                    Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_30th & "-" & Year(firstpayment).ToString)
                                    If full_15th = False Then tempDateFP = tempDateFP.AddMonths(1)
                                    firstpayment = tempDateFP
                                Else
                                    If IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString) = False Then
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-01-" & Year(firstpayment).ToString)
                                        tempDateFP = tempDateFP.AddMonths(1)
                                        tempDateFP = tempDateFP.AddDays(-1)
                                        firstpayment = tempDateFP
                                    Else
                                        Dim tempDateFP As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(firstpayment).ToString, 2) & "-" & full_last & "-" & Year(firstpayment).ToString)
                                        firstpayment = tempDateFP
                                    End If
                                End If
                            Case "QUARTERLY"
                                firstpayment = firstpayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                firstpayment = firstpayment.AddMonths(6)
                            Case "ANNUAL"
                                firstpayment = firstpayment.AddMonths(12)
                            Case "LUMPSUM"
                                firstpayment = firstpayment.AddDays(a_terms)
                        End Select
                    End If

                    ' In deducted mode interest_rate is 0, so rows are principal plus any fee. In
                    ' every mode the balance drops by the row amount.
                    amortization = Math.Round(principal_amount + interest_rate + my_sf_amount, 2)
                    total_loan_amount = Math.Round(total_loan_amount - principal_amount - interest_rate - my_sf_amount, 2)
                    c.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    c.Parameters.Clear()
                    c.Parameters.AddWithValue("@idproject", ProjectID)
                    c.Parameters.AddWithValue("@idloan", Loan_ID)
                    c.Parameters.AddWithValue("@pay_order", i)
                    c.Parameters.AddWithValue("@date_payment", Format(firstpayment, "yyyy-MM-dd"))
                    c.Parameters.AddWithValue("@amount", amortization)
                    c.Parameters.AddWithValue("@service", my_sf_amount)
                    c.Parameters.AddWithValue("@interest", interest_rate)
                    c.Parameters.AddWithValue("@principal", principal_amount)
                    c.Parameters.AddWithValue("@balance", total_loan_amount)
                    c.ExecuteNonQuery()

                    ' Each row flips between the 15th and month-end choice for the next
                    ' semi-monthly date.
                    If bFirst_15th_payment Then
                        bFirst_15th_payment = False
                    Else
                        bFirst_15th_payment = True
                    End If
                    ' After the first row, a move to the 15th goes to the next month.
                    If full_15th Then full_15th = False
                End If
            Next

            ' Ends the transaction started above.
            c.CommandText = "COMMIT"
            c.Parameters.Clear()
            c.ExecuteNonQuery()

            ' The saved rows are reloaded into the grid.
            FillData_Amortization()

            ' Like the other boxes, the regular per-row amount saved on the loan.
            TextBoxAmortization.Text = FormatNumber(my_amortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The boxes show the regular amounts saved on the loan and the starting balance.
            TextBoxPrincipal.Text = FormatNumber(my_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(my_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(my_sf_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxTotalLoanAmount.Text = FormatNumber(total_loan, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' After the loop, firstpayment holds the last payment date.
            DateTimePickerMaturityDate.Value = firstpayment


            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            Try
                ' The rollback is sent on the same connection. Its own failure is ignored so the
                ' first error's message is shown.
                c.CommandText = "ROLLBACK"
                c.Parameters.Clear()
                c.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            c.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The saved loan row's amount is used first, and the text box only when there is no row or
        ' the value is DBNull.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Only straight add-on loans add the interest: 100,000 + 6,000 gives a debit of 106,000,
        ' and the interest charge line credits the 6,000 back.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        Return Math.Round(principal, 2)
    End Function

    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' Made before the Try so the Catch can tell from its RowState how far the save got.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        ' The voucher header uses the "DM/CM" document type.
        Dim iddoc_type As String = GetDocTypeID("DM/CM")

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
            ' GetAvailableDocNum marks the number it returns as used.
            documentnumberitems = GetAvailableDocNum(iddoc_type)
            iddoc_num = documentnumberitems.iddoc_num
            ' No free number (Nothing or "") means no voucher is created and nothing is saved.
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            ' The document date is set to the server's date and then passed through DateValidation
            ' before it is written to the header.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            ' After this Update the row is Unchanged. The Catch uses that state to know the header
            ' exists in the database.
            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            ' GetLastID is read right after the insert to get the new header's id.
            IDTran = GetLastID()

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            ' Each Net Proceeds line becomes one voucher line. debit2 and credit2 are copied, so
            ' lines left out of the net proceeds totals still go to the voucher.
            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    ' The voucher takes the second pair of amounts, not the displayed debit and
                    ' credit.
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Appending "" turns DBNull links into "", and the link columns are then
                    ' filled only when a value is present.
                    idloan = TranDT_dt.Rows(i)("idloan_previous") & ""
                    doc_num_loan = TranDT_dt.Rows(i)("doc_num_loan") & ""
                    idaccount_register = TranDT_dt.Rows(i)("idaccount_register") & ""
                    doc_num_ar = TranDT_dt.Rows(i)("doc_num_ar") & ""

                    Dim myrow_det_cv As DataRow
                    myrow_det_cv = myDataSetTranDetCV.Tables(0).NewRow

                    myrow_det_cv("idtran") = IDTran

                    ' The loan and register links are set only when the line has them. Otherwise
                    ' those columns stay empty.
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

                    myDataSetTranDetCV.Tables(0).Rows.Add(myrow_det_cv)
                    myBindingSourceTranDetCV.EndEdit()
                    ' Each line is saved on its own so GetLastID can give its id for the link
                    ' tables.
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    If strid <> 0 Then

                        If idloan <> "" Then
                            ' A saved line with a loan or account register link is also recorded
                            ' through TrandetLoanAdd or TrandetAccountAdd.
                            TrandetLoanAdd(strid, idloan)
                        End If
                        If idaccount_register <> "" Then
                            TrandetAccountAdd(strid, idaccount_register)
                        End If

                    End If

                Next

                ' This saves any pending Net Proceeds edits before the loan is linked.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Linking the loan to the voucher is the last step, so IDTran > 0 now blocks a
                ' second voucher.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' An Unchanged header was saved. DeleteUnfinishedVoucher removes it with its saved
            ' lines and links, and the loan's link and ids are cleared.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' The header row leaves the local table whether or not it was saved, so a retry starts
            ' from a clean table.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' GetAvailableDocNum: as in frmLoanApplicationWithShare (frmLoanApplicationWithShare.CheckVoucherAndPdc.vb)
        Private Function GetAvailableDocNum(ByVal iddoc_type As String) As ModuleStructures.DOCUMENT_NUMBER_ITEMS
            Dim dttable As New DataTable
            Dim dtadapter As New MySqlDataAdapter
            Dim dtcommand As New MySqlCommand
            Dim structdocnum As New ModuleStructures.DOCUMENT_NUMBER_ITEMS
            Dim structdocnum_return As New ModuleStructures.DOCUMENT_NUMBER_ITEMS
            Dim sIDDoc_num As String

            Try
                dtcommand.Connection = myConn
                ' Takes the lowest unused number of the type by iddoc_num.
                dtcommand.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
                dtcommand.Parameters.AddWithValue("@iddoc_type", iddoc_type)
                dtadapter.SelectCommand = dtcommand
                dtadapter.Fill(dttable)

                With dttable
                    If .Rows.Count > 0 Then
                        sIDDoc_num = .Rows(0)("iddoc_num").ToString
                        ' A number no transaction uses is returned and marked used.
                        If Check_Tran_Exist(sIDDoc_num) = False Then
                            structdocnum_return.iddoc_num = .Rows(0)("iddoc_num").ToString
                            structdocnum_return.doc_num = .Rows(0)("doc_num").ToString
                            dtcommand.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                            dtcommand.Parameters.AddWithValue("@iddoc_num", structdocnum_return.iddoc_num)
                            dtcommand.ExecuteNonQuery()
                        Else
                            ' A number a transaction already holds is marked used anyway, so the
                            ' next call moves past it. The empty result makes the caller stop.
                            dtcommand.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                            dtcommand.Parameters.AddWithValue("@iddoc_num", .Rows(0)("iddoc_num").ToString)
                            dtcommand.ExecuteNonQuery()
                            MsgBox("Already exist " & .Rows(0)("doc_num").ToString)
                        End If
                    End If
                End With
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dttable.Dispose()
                dtadapter.Dispose()
                dtcommand.Dispose()
            End Try
            ' The result is empty when no row is found or an error occurs. Callers test iddoc_num
            ' against Nothing.
            Return structdocnum_return
        End Function

    ' Check_Tran_Exist: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean
        ' Runs the procedure prepared by Set_Proc_Check_Tran_Exist for one document number.
        Dim status As Boolean = False

        Try
            ' Only the input value changes between calls. The command and its parameters are kept.
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()
            ' A DBNull output leaves the result False.
            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                status = CType(myCommandTranExist.Parameters("@_tran_exist").Value, Boolean)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

        ' An error shows its message and returns False, so the caller treats the number as free.
        Return status
    End Function

End Class
