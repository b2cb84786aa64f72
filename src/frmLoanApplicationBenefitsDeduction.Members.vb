' Drives a loan application paid by benefit deductions. The amortization schedule is built or
' imported, post-dated checks are generated from its instalment rows, and Net Proceeds lines are
' kept and totalled; a DM/CM voucher is then created from those lines. Most actions need admin
' status or AddRight, a saved loan (Loan_ID above zero) and an unposted loan (CheckBoxPosted
' clear). The schedule must exist before checks are issued, and Net Proceeds lines before a
' voucher. Voucher state sits in IDTran, CV_iddoc_num, IDBank, IDBankGL and IDCheck, which
' Delete_CV resets, while the decimal_point flag governs live formatting of four amount boxes.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplicationBenefitsDeduction

    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' A user with neither admin status nor add rights is turned away without a message.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A posted loan keeps the checks it has.
    If CheckBoxPosted.Checked Then Exit Sub
    ' New checks copy their amounts from schedule rows, so the schedule has to be loaded first.
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' The starting check number, bank account and bank name are all needed, because every new
    ' check row carries them.
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the amortization is the opening balance, not an instalment.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + Val(TextBoxNumberCheckToIssue.Text) Then
      ' Example: a schedule of 13 rows holds 12 instalments. With 10 checks already on file,
      ' asking for 3 more gives 12 < 13 and is refused, while 2 more is allowed.
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' This test comes after the count test. An empty box gives Val zero, which passes that test,
    ' and is refused here.
    If TextBoxNumberCheckToIssue.Text = "" OrElse Val(TextBoxNumberCheckToIssue.Text) = 0 Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' Existing checks decide where issuing resumes: with 4 checks on file, the new ones start at
      ' schedule row 5, the fifth instalment.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' CInt raises an error for a starting check number that is not a number. The Catch below
          ' shows it before any row has been added.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' CDbl first, so that a typed value such as 3.0 is accepted; CInt then rounds any
          ' fraction to a whole count.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' Schedule rows are taken by position after the ones already covered. Each check's pay
          ' number, date, amount, principal and interest come from that row.
          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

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
              ' A new check starts with no service fee. One typed later in the grid is added into
              ' the check amount by DataGridViewPDC_CellEndEdit.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            ' Check numbers run on from the starting number, one per instalment: starting at 1001
            ' with three checks gives 1001, 1002 and 1003.
            check_number = check_number + 1
          Next
          ' Validate and EndEdit commit any cell still in edit before the adapter saves the added
          ' rows.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          ' Reloading from the database replaces the in-memory rows with the saved ones.
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

    ' ButtonBank.Click: as in frmLoanApplication_Restructure
    Private Sub ButtonBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBank.Click

        ' Picks the GL account of the voucher's bank, not the bank of the post-dated checks, which
        ' ButtonSelectBank sets.
        SelectBank_Our()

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
            ' Tables.Count is tested first, so Tables(0) is not read when nothing was loaded.
            If myDataSetAmortization.Tables.Count = 0 OrElse myDataSetAmortization.Tables(0).Rows.Count = 0 Then
                MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The import dialog receives this same DataSet object. The rows it changes are
            ' therefore the rows the adapter below saves.
            fImportAmortization.myDataSetAmortization_pass = myDataSetAmortization
            If fImportAmortization.ShowDialog() = DialogResult.OK Then
                myBindingSourceAmortization.EndEdit()
                myAdapterAmortization.Update(myDataSetAmortization.Tables(0))
                ' The summary boxes take the totals the import dialog returns. The tab totals are
                ' then summed again from the rows themselves.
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
        ' IsNumeric is tested before CDbl, so letters give the message instead of a conversion
        ' error. A value formatted by the box, such as 10,000.00, still passes.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The test is on the number of payments, but the message names terms and mode and the
        ' focus goes to the terms box.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' FillData_Amortization reloads the schedule before RefreshTotals_Amortization sums it, so
        ' the totals match the rows shown.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCheckNumber.Click: as in frmLoanApplication_Restructure
    Private Sub ButtonCheckNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNumber.Click

        ' Picks the voucher's check from the bank held in IDBank; see SelectCheckNumber.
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
        ' A non-zero IDTran means the loan already has its voucher, which must be deleted through
        ' ButtonDeleteVoucher before another can be made.
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The voucher lines are copied from the Net Proceeds lines, so an empty table stops here.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The wait cursor is set back to the default by the Finally of AddNewCheckVoucher.
        Me.Cursor = Cursors.WaitCursor
        AddNewCheckVoucher()
        ' Shows the lines saved under the new voucher; IDTran is still zero when no voucher was
        ' made.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonCreatePDC.Click: as in frmLoanApplication_Restructure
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


        ' Unlike ButtonAddCheck, this replaces every check of the loan, so the count is compared
        ' with the instalments alone: 12 instalments allow at most 12 checks.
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
            MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' An empty box passes the count test, because Val gives zero, and is refused here.
        If TextBoxNumberCheckToIssue.Text = "" OrElse Val(TextBoxNumberCheckToIssue.Text) = 0 Then
            MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' Declared outside the Try so the Catch can roll back a transaction begun inside it.
        Dim myTransaction As MySqlTransaction = Nothing
        Try

            If MsgBox("Create PDC. Continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' All existing PDCs for the loan are removed before generating, so creating PDCs again
            ' replaces them rather than adding to them. The delete runs before any new row is
            ' built, in one transaction with their save, so if generation fails the old PDCs stay.
            Dim myCommand As New MySqlCommand
            myCommand.Connection = myConn
            myTransaction = myConn.BeginTransaction()
            myCommand.Transaction = myTransaction
            myCommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
            myCommand.Parameters.AddWithValue("@idloan", Loan_ID)
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()


            With myDataSetAmortization.Tables(0)

                If .Rows.Count > 0 Then

                    ' Clear drops the rows from memory without marking them Deleted, so Update
                    ' sends no second delete for the rows just removed in the database.
                    myDataSetPDC.Tables(0).Clear()

                    Dim bank_account As String = Trim(TextBoxBankAccount.Text)
                    ' The trimmed text is converted to an Integer on assignment. Text that is not
                    ' a number raises an error, and the Catch rolls the transaction back.
                    Dim check_num As Integer = Trim(TextBoxCheckNumberPDC.Text)
                    Dim bank_id As String = IDBankPDC

                    Dim check_amount As Double = 0
                    Dim pdc_count As Integer = 0

                    ' CDbl of the typed count is stored into an Integer, which rounds any
                    ' fraction.
                    pdc_count = CDbl(TextBoxNumberCheckToIssue.Text)

                    ' Rows 1 to pdc_count are used, skipping row 0, the opening balance: with 3
                    ' checks the instalments of rows 1, 2 and 3 become checks.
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
                            pdc_row("service_fee") = "0.00"

                            pdc_row("idloan") = Loan_ID

                            .Rows.Add(pdc_row)

                        End With

                        check_num = check_num + 1

                    Next

                    Me.Validate()
                    myBindingSourcePDC.EndEdit()

                    myAdapterPDC.Update(myDataSetPDC.Tables(0))
                    ' Commit comes only after the adapter has saved the new rows. Setting the
                    ' variable to Nothing keeps the Catch from rolling back a committed
                    ' transaction.
                    myTransaction.Commit()
                    myTransaction = Nothing

                    FillData_PDC()

                    RefreshTotals()

                End If

            End With

        Catch ex As Exception

            ' Only a transaction still open is rolled back. A failure before BeginTransaction
            ' leaves the variable as Nothing.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MsgBox(ex.Message)

        End Try


    End Sub


    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Nothing is deleted when no lines are loaded. Tables.Count guards against reading a
            ' table that was never filled.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            ' Update sends the deletions and removes those rows from the table, so the totals
            ' shown next come to zero.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteVoucher.Click: as in frmLoanApplication_Restructure
    Private Sub ButtonDeleteVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteVoucher.Click

        Delete_CV()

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
            ' The picker is handed this loan's client.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The principal still owed is rounded to 2 places: 5,432.456 becomes a credit of
                ' 5,432.46.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                ' idloan_previous and doc_num_loan let AddNewCheckVoucher link the voucher line to
                ' the loan being paid off.
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                row("debit") = 0
                ' The same amount goes to credit, which the tab shows and totals, and to credit2,
                ' which AddNewCheckVoucher copies into the voucher line. Debit and debit2 stay
                ' zero.
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                ' The line is saved at once, so it is part of the Net Proceeds before any voucher
                ' is created from them.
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
        ' The report form is kept between clicks and built again only once it has been disposed.
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        fReportClientStatement.ShowDialog()
    End Sub

    ' ButtonSelectBank.Click: as in frmLoanApplication_Restructure
    Private Sub ButtonSelectBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBank.Click
        Try

            If fSelectBankPDC.ShowDialog = DialogResult.OK Then
                Application.DoEvents()
                ' IDBankPDC is the bank written into every new post-dated check. The bank name box
                ' must be filled before checks can be created.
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
            ' A loaded loan row is required; row 0 of the table is the loan itself.
            If myDataSetLoan.Tables.Count = 0 OrElse myDataSetLoan.Tables(0).Rows.Count = 0 Then Exit Sub
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                Dim old_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num") & ""
                Dim new_iddoc_num As String = fSelectDocumentUnused.iddoc_num_return
                ' Choosing nothing, or the number the loan already has, changes nothing.
                If new_iddoc_num = "" Or new_iddoc_num = old_iddoc_num Then Exit Sub
                myDataSetLoan.Tables(0).Rows(0)("iddoc_num") = new_iddoc_num
                TextBoxLoanNumber.Text = fSelectDocumentUnused.doc_num_return
                ' The new number is marked used and the old one freed even for an unsaved loan.
                ' The loan row itself is written only when it already exists in the database
                ' (Loan_ID above zero).
                DocumentUsed(new_iddoc_num)
                If old_iddoc_num <> "" Then DocumentUnUsed(old_iddoc_num)
                If Loan_ID > 0 Then
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonViewVoucher.Click: as in frmLoanApplication_Restructure
    Private Sub ButtonViewVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewVoucher.Click

        ' An empty CV_iddoc_num means no voucher exists yet.
        If CV_iddoc_num <> "" Then

            Dim fv As New frmTranZALVATIA_View
            fv.iddoc_num_pass = CV_iddoc_num
            fv.ShowDialog()
            fv.Dispose()

            RefreshLoan()

        Else

            MsgBox("DM/CM not yet created", MsgBoxStyle.Information, Me.Text)

        End If

    End Sub


    Private Sub ComboBoxChargesType1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChargesType1.SelectedIndexChanged
        ' A charge type the user picks brings its interest rate, terms and service rate; while the
        ' list is being bound (not focused) the loading code calls Enter_InterestRate itself.
        If Not ComboBoxChargesType1.Focused Then Exit Sub
        ' While the list is being bound, SelectedValue can be a whole DataRowView rather than the
        ' value member. Only a real value is passed on as the charge type.
        If ComboBoxChargesType1.SelectedValue Is Nothing OrElse TypeOf ComboBoxChargesType1.SelectedValue Is DataRowView Then Exit Sub
        Enter_InterestRate(ComboBoxChargesType1.SelectedValue.ToString)
    End Sub

    ' DataGridViewPDC.CellEndEdit: as in frmLoanApplication_Restructure
    Private Sub DataGridViewPDC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
        Dim total As Double = 0.00
        With DataGridViewPDC
            Dim p As Double = 0.00
            Dim i As Double = 0.00
            Dim s As Double = 0.00

            ' A blank cell counts as zero, and each part is rounded to 2 places before the parts
            ' are added.
            p = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
            i = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
            s = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)

            total = Math.Round(total + s, 2)

            ' Example: principal 833.33, interest 100.00 and service fee 50.00 give a check amount
            ' of 983.33.
            .CurrentRow.Cells("check_amount").Value = p + i + s

        End With
    End Sub

    ' DataGridViewPDC.DoubleClick: as in frmLoanApplication_Restructure
    Private Sub DataGridViewPDC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewPDC.DoubleClick

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        With DataGridViewPDC.CurrentRow

            ' Only a double-click on the bank name cell opens the bank picker; other cells do
            ' nothing here.
            If .Cells("bankname").Selected = True Then

                If fSelectBankPDC.ShowDialog = DialogResult.OK Then

                    Application.DoEvents()


                    With myDataSetPDC.Tables(0)

                        ' The selected row's own DataRow, whether the grid is sorted or not.
                        CType(myBindingSourcePDC.Current, DataRowView).Row.Item("idbank") = fSelectBankPDC.Idbank_return
                        ' Both the id and the shown name are written, so the grid and the saved
                        ' idbank agree.
                        CType(myBindingSourcePDC.Current, DataRowView).Row.Item("bankname") = fSelectBankPDC.bankname_return


                    End With

                    Me.Validate()
                    myBindingSourcePDC.EndEdit()

                    ' The bank change is saved at once, with no separate save step.
                    myAdapterPDC.Update(myDataSetPDC.Tables(0))

                End If

            End If

        End With

    End Sub

    ' DataGridViewPDC.EditingControlShowing: as in frmLoanApplication_Restructure
    Private Sub DataGridViewPDC_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With DataGridViewPDC

                Dim eTextBox As TextBox = CType(e.Control, TextBox)
                ' The grid reuses one editing TextBox for its cells, so the filter is removed
                ' first. Otherwise it would stay on for other columns or be attached twice.
                RemoveHandler eTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress

                ' Only the service fee and check amount cells get the decimal key filter; other
                ' cells get no filter here.
                If .CurrentRow.Cells("service_fee").Selected = True Or .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler eTextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ' DataGridViewPDC.KeyDown: as in frmLoanApplication_Restructure
    Private Sub DataGridViewPDC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
        ' On a posted loan every key passes unchanged, Enter included.
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Enter

                With DataGridViewPDC.CurrentRow

                    If .Cells("bankname").Selected = True Then

                        If fSelectBankPDC.ShowDialog = DialogResult.OK Then

                            Application.DoEvents()


                            With myDataSetPDC.Tables(0)

                                CType(myBindingSourcePDC.Current, DataRowView).Row.Item("idbank") = fSelectBankPDC.Idbank_return
                                CType(myBindingSourcePDC.Current, DataRowView).Row.Item("bankname") = fSelectBankPDC.bankname_return


                            End With

                            Me.Validate()
                            myBindingSourcePDC.EndEdit()

                            myAdapterPDC.Update(myDataSetPDC.Tables(0))

                        End If

                    End If

                End With

                ' Enter is suppressed in every cell, so it never moves the grid to the next row.
                ' In the bank name cell it opens the bank picker instead.
                e.SuppressKeyPress = True
        End Select
    End Sub


    Private Sub RadioButtonDiminishing_Click(sender As Object, e As EventArgs) Handles RadioButtonDiminishing.Click
        ' Diminishing interest is paid on the balance, so neither add-on nor deducted applies.
        RadioButtonStraight.Checked = False
        ' Add-on and deducted-in-advance are straight-interest options, so both are cleared.
        RadioButtonAddOn1.Checked = False
        RadioButtonDeductedInAdvance1.Checked = False
        ' Declining is offered only after this choice; RadioButtonStraight_Click clears and
        ' disables it again.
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
        ' Add-on is chosen unless deducted-in-advance already is, so after this click one of the
        ' two straight options is set.
        If Not RadioButtonDeductedInAdvance1.Checked Then RadioButtonAddOn1.Checked = True
    End Sub

    ' TextBoxCheckNumberPDC.KeyPress: as in frmLoanApplication_Restructure
    Private Sub TextBoxCheckNumberPDC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        ' Digits, backspace (8) and the period (46) pass; any other key is dropped.
        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ""
        End If

        ' A second period is dropped, so at most one decimal point can be typed.
        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ""
            End If
        End If
    End Sub


    Private Sub TextBoxInterestForward_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxInterestForward.KeyPress
        ' Amounts only: digits, one decimal point and editing keys.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A period passes only while the box holds none. Text pasted in does not raise KeyPress
        ' and is not filtered here.
        If e.KeyChar = "."c AndAlso Not TextBoxInterestForward.Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub

    ' TextBoxInterestRate.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.LostFocus
    ' On leaving, a number is shown with 4 decimals, a leading zero and parentheses for negatives:
    ' 0.5 becomes 0.5000.
    If IsNumeric(TextBoxInterestRate.Text) Then TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxInterestRate.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxInterestRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.TextChanged
    Try
      If Len(TextBoxInterestRate.Text) > 0 Then
        ' Reformats only while decimal_point is False. In the code shown, that flag is set only by
        ' TextBoxServiceFeeFixAmt_KeyPress, and typing after the decimal point leaves the text
        ' alone.
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          ' CDbl of text that is not a number raises an error, which the Catch shows. Setting Text
          ' re-enters this handler, which formats the already formatted text to the same value.
          TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' The caret goes just before the decimal point: 12.5000 has length 7, and 7 - 5 = 2 puts
          ' it after 12.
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
      ' An empty rate keeps the focus in the box until something is typed.
      e.Cancel = True
    End If
  End Sub

    ' TextBoxLoanAmount.LostFocus: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxLoanAmount_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.LostFocus
    ' On leaving, the amount is shown with 2 decimals, the form the TextChanged handler also
    ' keeps.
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
          ' Example: 10,000.00 has length 9, and 9 - 3 = 6 is just before the period, so typing
          ' continues in the whole part.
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
      ' An empty amount keeps the focus in the box; ButtonCalculateAmort2 also refuses an amount
      ' that is not above zero.
      e.Cancel = True
    End If
  End Sub

    ' TextBoxNumberCheckToIssue.KeyPress: as in frmLoanApplication_Restructure
    Private Sub TextBoxNumberCheckToIssue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumberCheckToIssue.KeyPress
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If


        If Not Char.IsNumber(e.KeyChar) And Not Asc(e.KeyChar) = 8 And Not Asc(e.KeyChar) = 46 Then
            ' Digits, backspace and the period pass; any other key is dropped.
            e.KeyChar = ""
        End If

        If Asc(e.KeyChar) = 46 Then
            If InStr(TextBoxNumberCheckToIssue.Text, ".", CompareMethod.Text) Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    ' TextBoxNumberCheckToIssue.Validating: as in frmLoanApplication_Restructure
    Private Sub TextBoxNumberCheckToIssue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxNumberCheckToIssue.Validating
        If TextBoxNumberCheckToIssue.Text = "" Then
            ' An empty count keeps the focus in the box; ButtonCreatePDC and ButtonAddCheck also
            ' refuse a count of zero.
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

    ' TextBoxServiceFeeFixAmt.KeyPress: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeFixAmt.KeyPress
    Try
      ' Digits, backspace and the period pass; any other key becomes the null character and is
      ' ignored.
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
        If InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text) <> 0 And TextBoxServiceFeeFixAmt.Text.Length > max_float Then
          ' Example: with 1,234.56 in the box, typing a second period selects the last two
          ' characters, 56, so the next digits typed replace the decimals.
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - max_float
          TextBoxServiceFeeFixAmt.SelectionLength = max_float
        End If
      End If

      Dim index, position As Integer
      ' InStr counts from 1 and gives 0 when there is no period, while SelectionStart counts from
      ' 0. In 12.50 the period is at 3: a caret at 0 to 2 clears decimal_point, and a caret at 3
      ' or beyond sets it. With no period the flag is set.
      index = InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text)
      position = TextBoxServiceFeeFixAmt.SelectionStart
      If position < index Then
        ' The flag is shared. It also governs the interest rate, loan amount and service fee rate
        ' boxes until this handler runs again.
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
    ' On leaving, the fixed service fee is shown with 2 decimals.
    If IsNumeric(TextBoxServiceFeeFixAmt.Text) Then TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
  End Sub

    ' TextBoxServiceFeeFixAmt.TextChanged: as in frmLoanApplicationStraight_CMDM
  Private Sub TextBoxServiceFeeFixAmt_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.TextChanged
    Try
      If Len(TextBoxServiceFeeFixAmt.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          ' Same caret rule as the loan amount: just before the period of a 2-decimal value.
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
    ' On leaving, the rate is shown with 4 decimals, like the interest rate.
    If IsNumeric(TextBoxServiceFeeRate.Text) Then TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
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
      ' Example: a rate of 2.5 on a loan of 10,000.00 gives a fixed service fee of 250.00. CDbl
      ' accepts the loan box's grouping separators.
      total_interest_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
      amount = CDbl(TextBoxLoanAmount.Text)
      total_amount = Math.Round(amount * total_interest_rate, 2)
      TextBoxServiceFeeFixAmt.Text = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
    Catch ex As Exception
      ' A conversion failure, such as an empty rate or loan amount, is shown but does not keep the
      ' focus in the box.
      MsgBox(ex.Message)
    End Try
  End Sub


    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        ' An amount typed on a Net Proceeds line is saved at once and the totals shown again.
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            Dim col As String = dgvTranDet.Columns(e.ColumnIndex).Name
            ' Only debit and credit edits are saved here.
            If col <> "debit" And col <> "credit" Then Exit Sub
            ' A cleared cell is stored as 0 rather than left empty.
            If IsDBNull(dgvTranDet.Rows(e.RowIndex).Cells(col).Value) OrElse dgvTranDet.Rows(e.RowIndex).Cells(col).Value Is Nothing Then
                dgvTranDet.Rows(e.RowIndex).Cells(col).Value = 0
            End If
            ' Each edit is saved at once, so the database and the totals shown agree without a
            ' separate save.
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
        ' The grid reuses its editing control, so the filter is removed first and added back only
        ' for debit and credit.
        Dim col As String = dgvTranDet.Columns(dgvTranDet.CurrentCell.ColumnIndex).Name
        If col = "debit" Or col = "credit" Then
            AddHandler e.Control.KeyPress, AddressOf dgvTranDet_AmountKeyPress
        End If
    End Sub

    Private Sub dgvTranDet_AmountKeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' The sender is the editing control, so its own text decides whether a period is already
        ' there.
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        e.Handled = True
    End Sub


    ''' <summary>True when the loan already has a schedule (rows in amort).</summary>
    Private Function Check_AmortizationExist() As Boolean
        ' Counts instalments only (pay_order above 0), so a schedule holding just its opening row
        ' counts as none.
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM amort WHERE idloan=@idloan AND pay_order > 0", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function


    ''' <summary>Deletes the schedule of this loan, so it is computed again.</summary>
    Private Sub Remove_Amortization()
        ' Removes every row of the loan's schedule, the opening row included.
        Dim cmd As New MySqlCommand("DELETE FROM amort WHERE idloan=@idloan", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        cmd.ExecuteNonQuery()
    End Sub

    ' FillData_PDC: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub FillData_PDC()

        Try
            ' Tables are cleared before Fill, so the table is rebuilt rather than merged with old
            ' rows; the binding source is then pointed at the new table.
            myDataSetPDC.Tables.Clear()
            ' The adapter's select must already hold an @idloan parameter; only its value is set
            ' here.
            myAdapterPDC.SelectCommand.Parameters("@idloan").Value = Loan_ID


            myAdapterPDC.Fill(myDataSetPDC, "pdc")
            myBindingSourcePDC.DataSource = myDataSetPDC.Tables(0)

            DataGridViewPDC.DataSource = myBindingSourcePDC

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
                ' Deleted rows stay in the table until the adapter saves them, and reading their
                ' fields raises an error, so they are skipped.
                If row.RowState = DataRowState.Deleted Then Continue For
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        ' Each total is rounded before the subtraction, so the net shown is the difference of the
        ' two totals shown.
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        ' Example: debit 10,600.00 against credits of 600.00 and 200.00 gives net proceeds of
        ' 9,800.00.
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
                ' Each column is read only if the table has it; a missing column leaves that total
                ' at 0.00.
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
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            ' A yearly rate over monthly terms is made monthly: 12 a year gives 0.01 a month.
            ' Other combinations use the rate as entered.
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            ' With no payments the payment stays 0.
            If n > 0 Then
                If rate = 0 Then
                    ' A zero rate splits the loan evenly: 12,000.00 over 12 payments gives
                    ' 1,000.00.
                    payment = loan / n
                Else
                    ' Pmt with the loan as a negative present value gives a positive payment:
                    ' 12,000.00 at 0.01 over 12 payments gives about 1,066.19.
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            ' Any failure shows 0.00 instead of a message.
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

    ' FillData_Tran: as in frmLoanApplication_ZALVATIA2 (frmLoanApplication_ZALVATIA2.ChecksAndVouchers.vb)
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String = Nothing

            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            ' The document number is set to Nothing. The table filled here is the one
            ' AddNewCheckVoucher adds the voucher header to.
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")

            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' The cursor is reset whether or not the fill worked.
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
        ' The saved loan_amount comes before the text box; the box is read only while no loan row,
        ' or no amount, is loaded.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Example: a loan of 10,000.00 with add-on interest of 600.00 gives 10,600.00. With
        ' diminishing checked, or add-on not chosen, it stays 10,000.00.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        Return Math.Round(principal, 2)
    End Function

    ' FillData_TranDetCV: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub FillData_TranDetCV(ByVal id As Integer)

        Try

            ' Cleared first, so the lines of a voucher shown earlier do not remain.
            myDataSetTranDetCV.Tables.Clear()
            myAdapterTranDetCV.SelectCommand.Parameters("@idtran").Value = id

            myAdapterTranDetCV.Fill(myDataSetTranDetCV, "trandet")
            myBindingSourceTranDetCV.DataSource = myDataSetTranDetCV.Tables(0)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    ' FillData_Check: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub FillData_Check(ByVal id As Integer)

        Try

            ' The checks of the voucher, loaded by idtran the same way as its lines.
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id

            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


    End Sub

    ' Set_Proc_Check_Tran_Exist: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub Set_Proc_Check_Tran_Exist()

        Try
            ' Prepares the shared command once. Check_Tran_Exist only sets the input value and
            ' reads the output, so this must run before it; a second run would add the same
            ' parameter names again.
            myCommandTranExist.Connection = myConn
            myCommandTranExist.CommandText = "proc_check_tran_exist"
            myCommandTranExist.CommandType = CommandType.StoredProcedure

            myCommandTranExist.Parameters.AddWithValue("@_iddoc_num", "")
            myCommandTranExist.Parameters("@_iddoc_num").Direction = ParameterDirection.Input

            ' The procedure reports whether the number is taken through this Bit output parameter.
            myCommandTranExist.Parameters.Add("@_tran_exist", MySqlDbType.Bit)
            myCommandTranExist.Parameters("@_tran_exist").Direction = ParameterDirection.Output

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
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' Example: 10,000.00 at 12 over 6 MONTH terms gives 10,000 x 0.12 x 0.5 = 600.00, and 90
        ' DAY terms give 300.00. For any other interest type the rate is per term unit: 2 over 6
        ' terms gives 1,200.00.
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

    ' SelectBank_Our: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub SelectBank_Our()

        Try

            If CheckBoxPosted.Checked = True Then

                Exit Sub
            End If

            ' Needs Net Proceeds lines on the grid, since the voucher is built from them.
            If dgvTranDet.RowCount <= 0 Then
                Exit Sub
            End If

            If fSelectGL.ShowDialog = DialogResult.OK Then
                Application.DoEvents()

                ' The voucher's bank is held as a GL account in IDBankGL, and IDBank is set back
                ' to zero.
                IDBank = 0
                IDBankGL = fSelectGL.Idgl4_return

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
        ' Diminishing alone decides: every other choice goes to the straight routine.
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

            ' A check number is picked from the bank in IDBank, so a zero IDBank stops here.
            If IDBank = 0 Then
                MsgBox("Please select a bank", MsgBoxStyle.Information)

                Exit Sub
            End If

            fSelectCheckNumber.idbank_our_pass = IDBank

            If fSelectCheckNumber.ShowDialog = DialogResult.OK Then

                Application.DoEvents()

                ' IDCheck is the check that Delete_CV later hands back through ReSet_CheckUsed.
                IDCheck = fSelectCheckNumber.idcheck_num_return
                TextBoxCheckNumber.Text = fSelectCheckNumber.check_num_return

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


    End Sub

    ' Delete_CV: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Sub Delete_CV()

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        Dim myCommand As New MySqlCommand

        Try

            If CV_iddoc_num <> "" Then

                Dim Mess As MsgBoxResult = MsgBox("Do you want to DELETE VOUCHER?", MsgBoxStyle.YesNo, Me.Text)

                If Mess = MsgBoxResult.Yes Then

                    ' The voucher row is deleted first; then its document number is freed and the
                    ' loan's link to it is cleared and saved.
                    myCommand.Connection = myConn
                    myCommand.CommandText = "DELETE FROM tran WHERE idtran=@idtran"
                    ' The row is found by IDTran, while the test above was on CV_iddoc_num;
                    ' AddNewCheckVoucher sets the two together.
                    myCommand.Parameters.AddWithValue("@idtran", IDTran)
                    myCommand.ExecuteNonQuery()
                    DocumentUnUsed(CV_iddoc_num)

                    myDataSetLoan.Tables(0).Rows(0).Item("idtran") = DBNull.Value
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))

                    ReSet_CheckUsed(IDCheck)

                    ' Every piece of voucher state is cleared, so ButtonCheckVoucher can make a
                    ' new voucher.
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

            ' The command is disposed whether or not a voucher was deleted.
            myCommand.Dispose()

        End Try


    End Sub


    ' The GL account picker the bank (GL) button opens, as in frmLoanApplicationStraight_CMDM.
    Dim fSelectGL As New frmSelectGL

    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The header row is created before the Try, so the Catch can tell from its RowState
        ' whether it was already saved.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        ' Vouchers take their number from the series of the document type DM/CM.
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
            ' Reserves the next unused number of that type. When that number is already taken by a
            ' transaction, no number comes back and the voucher is not made.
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
            ' The document date is the server's date passed through DateValidation, and the date
            ' picker shows it too.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            ' After Update the saved header row is Unchanged; the Catch relies on that to know the
            ' header reached the database.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            ' Read right after the header's save, and taken as the new header's id.
            IDTran = GetLastID()

            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                ' One voucher line is made per Net Proceeds line, in the table's order, with
                ' debit2 and credit2 as its amounts.
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' These are empty when the line pays neither a previous loan nor an account
                    ' register entry; the voucher line's columns are then left unset.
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
                    ' Each line is saved on its own, so GetLastID gives that line's id for the
                    ' links below.
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' A line is linked to the loan it pays, or to its account register entry, only
                    ' when an id came back.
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
                ' The Net Proceeds table and the loan row are saved last. The loan row now carries
                ' IDTran, which ButtonCheckVoucher uses to refuse a second voucher.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unchanged means the header was saved. Added means it never reached the database and
            ' only has to leave the table.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                ' The loaded loan row's idtran is cleared in memory and the voucher state reset.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' In both cases the header row leaves the in-memory table; a Detached row is no longer
            ' in it.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            ' This also resets the wait cursor that ButtonCheckVoucher set.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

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
            ' Takes the lowest unused number of the type; LIMIT 1 returns just that one.
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type)

            da.SelectCommand = cmd

            da.Fill(dt)

            Dim dt_doc_num As DataTable = dt
            If dt_doc_num.Rows.Count > 0 Then

                strsql = dt_doc_num.Rows(0)("iddoc_num").ToString

                ' A number already taken by a transaction is still marked used, so the next call
                ' moves on to the next number. This call then returns the item without a number.
                If Not Check_Tran_Exist(strsql) Then 'check if already exist on tran
                    documentnumberitemsnothing.iddoc_num = dt_doc_num.Rows(0)("iddoc_num").ToString
                    documentnumberitemsnothing.doc_num = dt_doc_num.Rows(0)("doc_num").ToString

                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                    cmd.Parameters.AddWithValue("@iddoc_num", documentnumberitemsnothing.iddoc_num)
                    ' Marking the number used here reserves it before the voucher header is saved.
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

        ' The item built at the start, filled only when a free number was found.
        Return documentnumberitemsnothing

    End Function

    ' Check_Tran_Exist: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.ChecksAndVouchers.vb)
    Private Function Check_Tran_Exist(ByVal iddoc_num) As Boolean

        ' False is the answer when the procedure fails or returns NULL.
        Check_Tran_Exist = False


        Try
            ' Uses the command prepared by Set_Proc_Check_Tran_Exist, whose parameters are looked
            ' up by name.
            myCommandTranExist.Parameters("@_iddoc_num").Value = iddoc_num
            myCommandTranExist.ExecuteNonQuery()

            If Not IsDBNull(myCommandTranExist.Parameters("@_tran_exist").Value) Then
                Check_Tran_Exist = CBool(myCommandTranExist.Parameters("@_tran_exist").Value)
            End If

        Catch ex As Exception

            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try

    End Function

End Class
