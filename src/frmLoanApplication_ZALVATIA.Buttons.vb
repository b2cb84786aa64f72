' Handles the buttons and helper routines of a loan application form. Each action runs only for an
' admin or a user with AddRight, and most also need a saved loan (Loan_ID above zero) that is not
' posted. Post-dated checks are built row by row from the amortization table, so the amortization
' must be calculated before checks are issued. The DM/CM voucher is built by copying the Net
' Proceeds lines (myDataSetTranDet) into voucher detail rows, so those lines must exist first.
' Shared fields such as IDTran, CV_iddoc_num, IDBank, IDBankPDC and IDCheck carry state from one
' action to the next, and deleting the voucher resets them.
Imports MySql.Data.MySqlClient

' Handlers of this screen's buttons, and the members they call, as in frmLoanApplication_Restructure
' (the same controls, adapters and tables).
Partial Public Class frmLoanApplication_ZALVATIA

    ' ButtonAddCheck_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' With Boolean operands, And is a logical test that evaluates both sides, so the handler exits
    ' only when the user is neither admin nor has AddRight.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A posted loan is left unchanged with no message, as in the other handlers.
    If CheckBoxPosted.Checked Then Exit Sub
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' All three boxes are required. The bank name is filled by ButtonSelectBank_Click, which also
    ' sets IDBankPDC, the bank id written to each check.
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the amortization is the opening balance, not an instalment.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + Val(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If TextBoxNumberCheckToIssue.Text = "" OrElse Val(TextBoxNumberCheckToIssue.Text) = 0 Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' The number of existing checks decides which amortization row the first new check covers.
      ' This assumes existing checks were issued one per instalment in order, starting at row 1.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' CInt throws on a non-numeric check number. The Catch below shows the message, and no
          ' rows are saved.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' The count is converted through Double, so a fractional entry is rounded to a whole
          ' number of checks.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' Example: with 8 existing checks and 4 to issue, the loop reads amortization rows 9 to
          ' 12. Each row gives one check for that instalment's date, amount, principal and
          ' interest.
          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            ' The row index matches the instalment, because row 0 holds the opening balance.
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
              ' The service fee starts at zero. If it is edited in the grid,
              ' DataGridViewPDC_CellEndEdit recomputes check_amount.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            ' Check numbers are consecutive, starting from the number typed in
            ' TextBoxCheckNumberPDC.
            check_number = check_number + 1
          Next
          ' Validate commits any pending control edit and EndEdit flushes the binding source, so
          ' Update writes every added row. The table is then reloaded from the database and the
          ' totals are recomputed.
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

    ' ButtonBank_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub ButtonBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBank.Click

        ' Picks the GL account of the bank that funds the voucher. This is separate from the PDC
        ' bank chosen by ButtonSelectBank_Click.
        SelectBank_Our()

    End Sub

    ' ButtonCalculateAmort_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonCalculateAmort_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort.Click, ButtonCalculateAmort2.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' Without a saved loan id, the generated schedule rows would have no loan to belong to.
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CheckBoxPosted.Checked Then Exit Sub
        ' IsNumeric is tested first, and OrElse skips CDbl for non-numeric text, so bad input
        ' shows the message instead of raising a conversion error.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The number of payments is read from TextBoxNumberPayment, but focus goes to
        ' TextBoxTerms, where the user fixes the terms.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' The schedule is calculated first, then reloaded into the grid, then totalled. Later PDC
        ' creation reads the reloaded myDataSetAmortization.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCheckNumber_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub ButtonCheckNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click

        SelectCheckNumber()

    End Sub

    ' ButtonCheckVoucher_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonCheckVoucher_Click(sender As Object, e As EventArgs) Handles ButtonCheckVoucher.Click
        ' Creates the voucher that releases the loan from its Net Proceeds lines (once per loan).
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' Posted loans are refused before the saved-loan check, so they get no message.
        If CheckBoxPosted.Checked Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A non-zero IDTran means the loan already has a voucher. Only one voucher per loan is
        ' created, until Delete_CV resets IDTran to 0.
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The voucher detail lines are copied from these Net Proceeds rows, so an empty table
        ' would give a header with no lines.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The wait cursor is restored in the Finally of AddNewCheckVoucher, which runs on every
        ' exit from its Try.
        Me.Cursor = Cursors.WaitCursor
        AddNewCheckVoucher()
        ' The voucher detail grid is reloaded for the new IDTran. If creation failed, IDTran is
        ' still 0.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonCreatePDC_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub ButtonCreatePDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreatePDC.Click

        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        If Loan_ID <= 0 Then
            MsgBox("Please create loan first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If


        ' PDCs are taken from the amortization rows, so there must be a schedule.
        If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
            MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
            MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' The number of checks cannot be more than the number of instalments. Row 0 of the
        ' amortization is the opening balance, not an instalment.
        If myDataSetAmortization.Tables(0).Rows.Count - 1 < Val(TextBoxNumberCheckToIssue.Text) Then
            ' Example: 13 amortization rows allow at most 12 checks, so asking for 13 is refused.
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' An empty box has a Val of 0 and passes the test above, so it is caught here.
        If TextBoxNumberCheckToIssue.Text = "" OrElse Val(TextBoxNumberCheckToIssue.Text) = 0 Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' The transaction is declared outside the Try so that the Catch can roll it back.
        Dim myTransaction As MySqlTransaction = Nothing
        Try

            ' Answering No exits before the transaction begins, so nothing is deleted.
            If MsgBox("Create PDC. Continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' All existing PDCs for the loan are removed before generating, so creating PDCs again
            ' replaces them rather than adding to them. The delete runs before any new row is
            ' built, in one transaction with their save, so if generation fails the old PDCs stay.
            Dim myCommand As New MySqlCommand
            myCommand.Connection = myConn
            ' The delete runs inside this transaction. It is committed only after the adapter
            ' Update below returns without an exception.
            myTransaction = myConn.BeginTransaction()
            myCommand.Transaction = myTransaction
            myCommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()


            With myDataSetAmortization.Tables(0)

                ' The table was already checked to have rows, so this branch is always taken.
                If .Rows.Count > 0 Then

                    ' DataTable.Clear removes rows without marking them Deleted, so the adapter
                    ' issues no deletes. The SQL DELETE above clears the database side.
                    myDataSetPDC.Tables(0).Clear()

                    Dim bank_account As String = Trim(TextBoxBankAccount.Text)
                    ' The text is converted to Integer implicitly. A non-numeric check number
                    ' throws, and the Catch rolls back the delete.
                    Dim check_num As Integer = Trim(TextBoxCheckNumberPDC.Text)
                    Dim bank_id As String = IDBankPDC

                    Dim check_amount As Double = 0
                    Dim pdc_count As Integer = 0

                    ' The Double is rounded when assigned to the Integer count.
                    pdc_count = CDbl(TextBoxNumberCheckToIssue.Text)

                    ' Starts at row 1 to skip the opening balance. Example: a count of 3 with
                    ' starting check 1001 gives checks 1001, 1002 and 1003 for instalments 1 to 3.
                    For i As Integer = 1 To pdc_count

                        Dim check_date As String = ""
                        Dim pay_num As String = ""

                        check_amount = 0
                        Dim pr As Double = 0
                        Dim it As Double = 0

                        pay_num = .Rows(i)("pay_order")
                        check_date = .Rows(i)("date_payment")
                        check_amount = CDbl(.Rows(i)("amount"))
                        pr = CDbl(.Rows(i)("principal"))
                        it = CDbl(.Rows(i)("interest"))

                        With myDataSetPDC.Tables(0)

                            Dim pdc_row As DataRow
                            pdc_row = .NewRow


                            pdc_row("pay_no") = pay_num
                            pdc_row("idbank") = bank_id
                            pdc_row("bank_account") = bank_account
                            pdc_row("check_date") = check_date
                            pdc_row("check_number") = check_num
                            pdc_row("check_amount") = check_amount
                            pdc_row("principal") = pr
                            pdc_row("interest") = it
                            ' The fee starts at zero and can be edited later in the grid.
                            pdc_row("service_fee") = "0.00"

                            pdc_row("idloan") = Loan_ID

                            .Rows.Add(pdc_row)

                        End With

                        ' The next check gets the following number.
                        check_num = check_num + 1

                    Next

                    Me.Validate()
                    myBindingSourcePDC.EndEdit()

                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    myTransaction.Commit()
                    ' Clearing the variable after Commit means an error in the reload or totals
                    ' below does not try to roll back a committed transaction.
                    myTransaction = Nothing

                    FillData_PDC()

                    RefreshTotals()

                End If

            End With

        Catch ex As Exception

            ' Rolls back only while the transaction is uncommitted, so the old PDCs in the
            ' database stay.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)

        End Try


    End Sub

    ' ButtonDeleteAll_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Checks the table count first, because indexing Tables(0) on an empty dataset would
            ' throw.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                ' Delete only marks rows, and rows already deleted are skipped. The adapter Update
                ' below then removes them from the database.
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            ' Totals are recomputed from the now-empty Net Proceeds table.
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteVoucher_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click

        Delete_CV()

    End Sub

    ' ButtonOutstandingLoan_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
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
            ' Passes the loan's client to the dialog that lists released loans.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The remaining principal of the selected loan is rounded to cents.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                ' Keeping the previous loan id and number lets the voucher line link back to the
                ' loan being paid off.
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                row("debit") = 0
                ' The same amount goes into credit and credit2. AddNewCheckVoucher copies debit2
                ' and credit2 into the voucher lines.
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                ' The new line is saved at once, so it stays even if the form is closed without
                ' saving.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonPrintLoan_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.DiminishingAmortization.vb)
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' This is the same rights test as elsewhere, written positively. Without rights the click
        ' does nothing.
        If gbAdminStatus = True Or AddRight = True Then
            fPrintingLoanApplication.idloan_pass = Loan_ID
            fPrintingLoanApplication.idclient_pass = Client_ID
            fPrintingLoanApplication.doc_date_pass = GetServerDate()

            Dim myPRINTING_PARAMETERS As ModuleStructures.PRINTING_PARAMETERS
            myPRINTING_PARAMETERS = New ModuleStructures.PRINTING_PARAMETERS
            ' The object created just above is replaced by the parameters returned for "LOAN
            ' APPLICATION".
            myPRINTING_PARAMETERS = GetPrintingParameters("LOAN APPLICATION")
            fPrintingLoanApplication.printing_font_size_pass = myPRINTING_PARAMETERS.printing_font_size
            fPrintingLoanApplication.printing_font_style_pass = myPRINTING_PARAMETERS.printing_font
            ' The print dialog opens only when the stored parameters include a font size.
            ' Otherwise the user is asked to set up printing.
            If myPRINTING_PARAMETERS.printing_font_size <> vbNullString Then
                fPrintingLoanApplication.ShowDialog()
            Else
                MsgBox("Please setup Loan Application Printing.", MsgBoxStyle.Information, Me.Text)
            End If

        End If
    End Sub

    ' ButtonPrintStatement_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonPrintStatement_Click(sender As Object, e As EventArgs) Handles ButtonPrintStatement.Click
        ' The statement of account of the loan's client.
        If Client_ID <= 0 Then
            MsgBox("Please select the client first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The report form is kept and reused. A new one is created only when none exists or the
        ' old one has been disposed.
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        fReportClientStatement.ShowDialog()
    End Sub

    ' ButtonSelectBank_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try

            If fSelectBankPDC.ShowDialog = DialogResult.OK Then
                Application.DoEvents()
                ' IDBankPDC becomes the idbank of every PDC created later. The bank name fills one
                ' of the boxes that PDC creation requires.
                IDBankPDC = fSelectBankPDC.Idbank_return
                TextBoxBankName.Text = fSelectBankPDC.bankname_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonSelectDocNumber_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonSelectDocNumber_Click(sender As Object, e As EventArgs) Handles ButtonSelectDocNumber.Click
        ' Gives an unposted loan another unused loan number; the old number is freed.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' The loan number lives in row 0 of the loan table, so a loaded loan row is needed.
            If myDataSetLoan.Tables.Count = 0 OrElse myDataSetLoan.Tables(0).Rows.Count = 0 Then Exit Sub
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                ' Appending "" turns a DBNull number into an empty string, so the comparisons
                ' below do not throw.
                Dim old_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num") & ""
                Dim new_iddoc_num As String = fSelectDocumentUnused.iddoc_num_return
                ' No change is made if the dialog returned nothing or the same number.
                If new_iddoc_num = "" Or new_iddoc_num = old_iddoc_num Then Exit Sub
                myDataSetLoan.Tables(0).Rows(0)("iddoc_num") = new_iddoc_num
                TextBoxLoanNumber.Text = fSelectDocumentUnused.doc_num_return
                ' The new number is marked used and the old one freed, so each number belongs to
                ' at most one loan.
                DocumentUsed(new_iddoc_num)
                If old_iddoc_num <> "" Then DocumentUnUsed(old_iddoc_num)
                ' A loan not yet saved keeps the new number only in its in-memory row.
                If Loan_ID > 0 Then
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonViewVoucher_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        ' CV_iddoc_num is set when the voucher is created and cleared when it is deleted.
        If CV_iddoc_num <> "" Then

            Dim fv As New frmTranZALVATIA_View
            fv.iddoc_num_pass = CV_iddoc_num
            fv.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
            fv.Dispose()

            ' Reloads the loan so the form shows anything changed while the voucher view was open.
            RefreshLoan()

        Else

            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Me.Text)

        End If

    End Sub

    ' SelectBank_Our: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub SelectBank_Our()

        Try

            If CheckBoxPosted.Checked = True Then

                Exit Sub
            End If

            ' A voucher bank is chosen only when there are Net Proceeds lines to pay out.
            If dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            If fSelectGL.ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                ' IDBank is set to 0 while the GL account is stored in IDBankGL. SelectCheckNumber
                ' refuses to run while IDBank is 0.
                IDBank = 0
                IDBankGL = fSelectGL.Idgl4_return

                TextBoxBank.Text = fSelectGL.gl4_name_return

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ' CalculateAmortization: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ''' <summary>
    ''' Builds the schedule the loan asks for: straight (add-on or deducted interest), or
    ''' diminishing, where the Declining box picks the declining-balance schedule.
    ''' </summary>
    Private Sub CalculateAmortization()
        ' The Diminishing option chooses declining-balance amortization. Any other choice uses the
        ' straight method.
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight()
        End If
    End Sub

    ' SelectCheckNumber: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub SelectCheckNumber()

        Try

            If CheckBoxPosted.Checked = True Then

                Exit Sub
            End If

            If dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            ' Check numbers are listed per bank, so a bank id is needed before the dialog opens.
            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)

                Exit Sub
            End If

            fSelectCheckNumber.idbank_our_pass = IDBank

            If fSelectCheckNumber.ShowDialog = DialogResult.OK Then

                Application.DoEvents()

                ' IDCheck is kept so that Delete_CV can release the check with ReSet_CheckUsed.
                IDCheck = fSelectCheckNumber.idcheck_num_return
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


    End Sub

    ' AddNewCheckVoucher: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The header row is created before the Try so the Catch can read its RowState and undo a
        ' partial save.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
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
            ' GetAvailableDocNum both finds the next free DM/CM number and marks it used.
            documentnumberitems = GetAvailableDocNum(iddoc_type)
            iddoc_num = documentnumberitems.iddoc_num
            ' When no usable number was found, the returned items stay unset and no voucher is
            ' made.
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            DateTimePickerDocDate.Value = GetServerDate()

            ' The server date is taken first and then passed through DateValidation. The result is
            ' both shown and stored as the voucher date.
            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            ' Saving the header resets its RowState to Unchanged. The Catch relies on this to tell
            ' a saved header from one that was never saved.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            ' The id is read right after the header insert, before any other insert on the
            ' connection.
            IDTran = GetLastID()

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            ' The document number is marked used again now that a transaction holds it.
            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    ' The voucher lines take their amounts from debit2 and credit2, not from debit
                    ' and credit.
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Appending "" turns DBNull into "", so the loan and account-register link
                    ' columns are filled only for lines that have them.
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

                    myDataSetTranDetCV.Tables(0).Rows.Add(myrow_det_cv)
                    myBindingSourceTranDetCV.EndEdit()
                    ' Each detail row is saved on its own so GetLastID returns that row's id for
                    ' the link tables.
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' Link rows are added only when a detail id came back.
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
                ' Saves any pending edits to the Net Proceeds rows.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Stores the voucher id on the loan. After that, ButtonCheckVoucher_Click refuses
                ' to make a second voucher.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' A header that was never added is Detached and is skipped. Otherwise it is taken out
            ' of the local table so a retry starts clean.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' DataGridViewPDC_CellEndEdit: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        Dim total As Double = 0.00
        With DataGridViewPDC
            Dim p As Double = 0.00
            Dim i As Double = 0.00
            Dim s As Double = 0.00

            ' An empty cell counts as 0, and each part is rounded to cents.
            p = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            i = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            s = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)

            total = Math.Round(total + s, 2)

            ' Example: principal 1000, interest 150 and service fee 25 give a check amount of
            ' 1175.
            .CurrentRow.Cells("check_amount").Value = p + i + s

        End With
    End Sub

    ' Delete_CV: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub Delete_CV()

        ' A posted voucher is never deleted here.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Dim myCommand As New MySqlCommand

        Try

            If CV_iddoc_num <> "" Then

                Dim Mess As MsgBoxResult = MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text)

                If Mess = MsgBoxResult.Yes Then

                    myCommand.Connection = myConn
                    ' The voucher header is removed by IDTran and its document number is freed.
                    myCommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    myCommand.Parameters.AddWithValue("@idtran", IDTran)
                    myCommand.ExecuteNonQuery()
                    DocumentUnUsed(CV_iddoc_num)

                    ' The loan is unlinked from the voucher and saved, so ButtonCheckVoucher_Click
                    ' can create a new one.
                    myDataSetLoan.Tables(0).Rows(0).Item("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ' The check chosen for the voucher is released for reuse.
                    ReSet_CheckUsed(IDCheck)

                    ' Clearing these fields returns the form to its no-voucher state.
                    ' ButtonViewVoucher_Click then reports that no voucher exists.
                    IDTran = 0
                    IDBank = 0
                    IDBankGL = 0
                    IDCheck = 0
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

            ' The command is disposed in the Finally, whether the delete ran, was declined, or
            ' failed.
            myCommand.Dispose()

        End Try


    End Sub

    ' GetAvailableDocNum: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ' GetAvailableDocNum: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Function GetAvailableDocNum(ByVal iddoc_type As String) As DOCUMENT_NUMBER_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
        Dim documentnumberitemsnothing As DOCUMENT_NUMBER_ITEMS
        documentnumberitemsnothing = documentnumberitems
        Dim strsql As String

        Try
            cmd.Connection = myConn
            ' Takes the lowest-numbered unused document number of the given type.
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type)

            da.SelectCommand = cmd

            da.Fill(dt)

            Dim dt_doc_num As DataTable = dt
            If dt_doc_num.Rows.Count > 0 Then

                strsql = dt_doc_num.Rows(0)("iddoc_num").ToString

                ' If a transaction already uses the number, it is still marked used but not
                ' returned. A message is shown, so the next call moves on to the next free number.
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
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try

        ' When no free number exists or the query fails, the items come back unset, and
        ' AddNewCheckVoucher stops.
        Return documentnumberitemsnothing

    End Function

    ' Check_Tran_Exist: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    ''' <summary>
    ''' Returns False both when the procedure reports no transaction and when the call fails after
    ''' the message is shown. Callers cannot tell these two cases apart.
    ''' </summary>
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean

        Check_Tran_Exist = False


        Try
            ' The stored procedure command takes the number as input. The result comes back in the
            ' output parameter @_tran_exist.
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()

            ' A DBNull result leaves the default False.
            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                Check_Tran_Exist = CBool(myCommandTranExist.Parameters("@_tran_exist").Value)
            End If

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Function

End Class
