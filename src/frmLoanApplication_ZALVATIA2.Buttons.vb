' Handles this loan application screen's buttons and the work behind them. That work covers
' building the payment schedule in the amort table, issuing post-dated checks from it, adding
' payoff lines to the Net Proceeds rows, turning those rows into a check voucher, and changing the
' loan number. The handlers share the form's state: Loan_ID, Client_ID, IDTran and the data sets
' with their adapters and binding sources. They edit those data sets in memory and write them back
' with the adapter's Update. Most actions need the admin flag or AddRight, an unposted loan and a
' saved loan, and they build on each other: the schedule must exist before checks, and the Net
' Proceeds rows before the voucher. The two schedule builders run their delete and inserts in one
' transaction on myConn, while the voucher is saved piece by piece and undone by hand when a step
' fails.
Imports MySql.Data.MySqlClient

' Handlers of this screen's buttons, and the members they call, as in frmLoanApplication_Restructure2
' (the same controls, adapters and tables).
Partial Public Class frmLoanApplication_ZALVATIA2

    ' ButtonAddCheck_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' Without the admin flag or AddRight the click is ignored with no message; the same gate opens
    ' most handlers in this class.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    ' Every new check row carries Loan_ID as its idloan, so the loan must already be saved and
    ' have an id above 0.
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A posted loan gets no more checks, and the click is ignored silently.
    If CheckBoxPosted.Checked Then Exit Sub
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' The first check number, bank account and bank name are all required; the numbers of the new
    ' checks count up from that first number.
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' The count is tested with CDbl here and in the capacity test, but turned into a whole number
    ' with CInt when the rows are built. So 2.4 passes the tests as 2.4 and issues 2 checks.
    If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the schedule is the opening balance; the new checks pay the rows after the
    ' existing checks.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + CDbl(TextBoxNumberCheckToIssue.Text) Then
      ' Example: 12 payments give 13 schedule rows, indexed 0 to 12. With 10 checks already
      ' issued, asking for 3 would need the row at index 13 and is refused, while asking for 2
      ' uses indexes 11 and 12 and fits.
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      ' The question comes after all checks on the input, so a No leaves the tables untouched.
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' The existing check count decides which schedule rows the new checks pay. Check k of the
      ' loan takes the row at index k, by position in the table rather than by its pay_order
      ' value.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' A check number that is not numeric throws here and lands in the Catch before any row
          ' has been added.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' Example: 4 existing checks and 3 to issue run the counter from 5 to 7, copying those
          ' rows' date, amount, principal and interest. With a first check number of 1001 the
          ' checks are numbered 1001, 1002 and 1003.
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
              ' The check's service fee is set to zero instead of being read from the schedule
              ' row; the string is converted to the column's type when stored.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            ' One number per schedule row keeps the new checks consecutive.
            check_number = check_number + 1
          Next
          ' Validate pushes a pending edit in the focused control to its binding, and EndEdit
          ' commits the current grid row. Only then does Update write every added row in one call.
          ' FillData_PDC then reloads the checks from the database and RefreshTotals redoes the
          ' totals.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      ' Any failure, such as a bad check number or a failed Update, is shown only as a message.
      MsgBox(ex.Message)
    End Try
  End Sub

    ' ButtonCalculateAmort_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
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
            ' OrElse keeps Tables(0) from being read when the data set holds no table at all.
            If myDataSetAmortization.Tables.Count = 0 OrElse myDataSetAmortization.Tables(0).Rows.Count = 0 Then
                MsgBox("No Amortization. Please create it first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The dialog is handed this form's own DataSet object, so rows it changes are the rows
            ' the Update below writes. Nothing is saved unless the dialog ends with OK.
            fImportAmortization.myDataSetAmortization_pass = myDataSetAmortization
            If fImportAmortization.ShowDialog() = DialogResult.OK Then
                myBindingSourceAmortization.EndEdit()
                myAdapterAmortization.Update(myDataSetAmortization.Tables(0))
                ' The summary boxes take the totals the dialog returns, not values read back from
                ' the database; RefreshTotals_Amortization then redoes the grid totals.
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

    ' ButtonCalculateAmort2_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    Private Sub ButtonCalculateAmort2_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort2.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CheckBoxPosted.Checked Then Exit Sub
        ' OrElse skips CDbl when the text is not numeric, which would otherwise throw here outside
        ' any Try.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' The payment count is the value tested, but focus goes to the terms box, where the count
        ' is set from.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' Each builder commits or rolls back on its own and reloads the grid; reloading once more
        ' here makes the grid match the database on either outcome.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCheckVoucher_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    Private Sub ButtonCheckVoucher_Click(sender As Object, e As EventArgs) Handles ButtonCheckVoucher.Click
        ' Creates the voucher that releases the loan from its Net Proceeds lines (once per loan).
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' An IDTran above 0 means this loan already has a voucher, and a second one is refused.
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' Voucher lines are copied from the Net Proceeds rows, so at least one must exist.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The wait cursor is put back by the Finally of AddNewCheckVoucher, on its early exits as
        ' well.
        Me.Cursor = Cursors.WaitCursor
        AddNewCheckVoucher()
        ' With a bank account picked, it pays the net proceeds and balances the voucher.
        If IDBankGL > 0 Then AddCheckItem()
        ' When AddNewCheckVoucher did not finish, IDTran is 0 here, either never set or reset by
        ' its Catch.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonDeleteAll_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' With no table or no rows there is nothing to delete and no question is asked.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Delete only marks each row; a row already marked is skipped, since deleting it a
            ' second time throws. The single Update that follows removes all marked rows from the
            ' database.
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonOutstandingLoan_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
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
            ' The picker is given this loan's client id before it opens.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The principal the picker returns is rounded to cents, e.g. 4,567.891 becomes
                ' 4,567.89. It is credited in both credit and credit2, and AddNewCheckVoucher
                ' later copies credit2 and idloan_previous into the voucher line and links it to
                ' the old loan.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                ' idloan ties the line to this loan, while idloan_previous names the loan being
                ' paid off out of the proceeds.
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
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                ' The line is saved to the database at once, not held until a later save, and
                ' RefreshTotals then redoes the totals with it included.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonPrintLoan_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.DiminishingAmortization.vb)
    Private Sub ButtonPrintLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Only the rights are checked, so an unsaved or posted loan can still be sent to printing,
        ' with its current Loan_ID.
        If gbAdminStatus = False Then
            If AddRight = False Then
                Exit Sub
            End If
        End If

        fPrintingLoanApplication.idloan_pass = Loan_ID
        fPrintingLoanApplication.idclient_pass = Client_ID
        ' The printed date is the server's date rather than the local clock.
        fPrintingLoanApplication.doc_date_pass = GetServerDate()

        fPrintingLoanApplication.ShowDialog()

    End Sub

    ' ButtonPrintStatement_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    Private Sub ButtonPrintStatement_Click(sender As Object, e As EventArgs) Handles ButtonPrintStatement.Click
        ' The statement of account of the loan's client.
        If Client_ID <= 0 Then
            ' Without a client there is no statement to show.
            MsgBox("Please select the client first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        ' The report form is created on first use or after it has been disposed; otherwise the
        ' same instance is reused and shown modally.
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        fReportClientStatement.ShowDialog()
    End Sub

    ' ButtonSearch_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.CoMakersAndRefresh.vb)
    Private Sub ButtonSearch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSearch.Click
        ' Nothing on screen changes unless a loan is chosen.
        If fSelectLoanAll.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' DoEvents lets the screen repaint after the picker closes, before RefreshLoan loads
            ' the loan named by the new Loan_ID and Client_ID.
            Application.DoEvents()
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            RefreshLoan()
        End If
    End Sub

    ' ButtonSelectDocNumber_Click: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    Private Sub ButtonSelectDocNumber_Click(sender As Object, e As EventArgs) Handles ButtonSelectDocNumber.Click
        ' Gives an unposted loan another unused loan number; the old number is freed.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Row 0 of the loan table is the loan being edited; with none loaded there is nothing
            ' to renumber.
            If myDataSetLoan.Tables.Count = 0 OrElse myDataSetLoan.Tables(0).Rows.Count = 0 Then Exit Sub
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                ' Appending an empty string turns a null iddoc_num into an empty string. A loan
                ' with no number yet can then take one, and no old number is freed for it.
                Dim old_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num") & ""
                Dim new_iddoc_num As String = fSelectDocumentUnused.iddoc_num_return
                ' A cancelled pick, or picking the number the loan already has, changes nothing.
                If new_iddoc_num = "" Or new_iddoc_num = old_iddoc_num Then Exit Sub
                myDataSetLoan.Tables(0).Rows(0)("iddoc_num") = new_iddoc_num
                TextBoxLoanNumber.Text = fSelectDocumentUnused.doc_num_return
                ' The new number is marked used and the old one freed before the loan is saved.
                ' When Loan_ID is 0 the new number sits only in the data set until the loan itself
                ' is saved.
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

    ' CalculateAmortization: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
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

    ' AddNewCheckVoucher: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The header row is created before the Try so the Catch can test its state. It joins the
        ' table only after a document number has been found.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        ' Vouchers draw their numbers from the DM/CM document type.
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
            ' GetAvailableDocNum marks the number it hands back as used. It leaves iddoc_num unset
            ' when no free number exists, when the lowest one already has a transaction, or on a
            ' database error.
            documentnumberitems = GetAvailableDocNum(iddoc_type)
            iddoc_num = documentnumberitems.iddoc_num
            ' Comparing a String with Nothing is also true for an empty string, so any missing
            ' number ends the voucher here with nothing saved.
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            ' The voucher date is the server date passed through DateValidation, and the date
            ' picker on screen shows the result too.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            ' The header is saved first, since its new id must be written into every detail line.
            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            ' GetLastID is read right after the header insert, before any other insert, to obtain
            ' the header's id; IDTran then also blocks a second voucher for this loan.
            IDTran = GetLastID()

            ' CV_iddoc_num is read back from the saved header by its id.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                ' Each Net Proceeds row becomes one voucher line. debit2 and credit2 become the
                ' line's debit and credit, and the old-loan and account-register references are
                ' copied only when present.
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Appending an empty string turns nulls into empty strings, so the tests below
                    ' treat a missing reference as absent.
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

                    ' Each line is saved on its own so that GetLastID, read right after, gives
                    ' that line's id for the link tables.
                    myDataSetTranDetCV.Tables(0).Rows.Add(myrow_det_cv)
                    myBindingSourceTranDetCV.EndEdit()
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' An id of 0 means no line id came back, and no links are written for that
                    ' line.
                    If strid <> 0 Then

                        If idloan <> "" Then
                            TrandetLoanAdd(strid, idloan)
                        End If
                        If idaccount_register <> "" Then
                            TrandetAccountAdd(strid, idaccount_register)
                        End If

                    End If

                Next

                ' The loop only reads the Net Proceeds rows; this save writes any edit still
                ' pending on them.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Writing idtran into the loan row ties the voucher to the loan record.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unchanged means the adapter's Update already stored the header, so it exists in the
            ' database; an Added row never got there.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' Whether or not the header reached the database, it is taken out of the in-memory
            ' table so the table holds no failed voucher.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            ' The cursor the caller set is reset on every path out of the Try, including both
            ' early exits.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' CalculateAmort_Declining: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.DecliningAmortization.vb)
    Private Sub CalculateAmort_Declining()
        ' The command runs on the shared myConn, and START TRANSACTION is sent as plain SQL. The
        ' delete, every insert and the loan update are kept together by the COMMIT or undone by
        ' the ROLLBACK below.
        Dim cmd As New MySqlCommand
        Dim amort As Double = 0
        Dim dtpMonthPay As Integer = 0
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim DateTimeGranted As DateTime = Me.DateTimePickerDateGranted.Value
            Dim dtp As DateTime = Me.DateTimePickerFirstPayment.Value
            ' The day of the first payment is kept so monthly dates can return to it after a short
            ' month.
            dtpMonthPay = dtp.Day

            With cmd
                .Connection = myConn
                .CommandText = "START TRANSACTION"
                .ExecuteNonQuery()
                ' Removes the previous schedule so a rerun replaces it rather than appending. This
                ' runs before the text fields are converted below. A blank or non-numeric field
                ' then rolls it back in the Catch, which shows the error.
                .CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                .Parameters.AddWithValue("@idproject", ProjectID)
                .ExecuteNonQuery()

                Dim amrtCounter As Integer

                'Amortization
                Dim amort_loan As Double
                Dim amort_terms As Double
                Dim amort_total_interest As Double
                Dim amort_total_service As Double
                Dim amort_rate As Double
                Dim amort_principal As Double
                Dim amort_interest As Double
                Dim amort_service_fee_rate As Double
                Dim amort_service_fee As Double
                Dim amort_total_loan_amount As Double

                Dim amort_loan_amount As Double
                Dim amort_date As Date
                Dim amort_total_number As Double
                Dim amort_interestAmortize As Boolean


                Dim addon As String
                Dim deducted As String

                amrtCounter = 0

                '----- Initialize variables from fields
                amort_loan = TextBoxLoanAmount.Text
                amort_total_loan_amount = 0

                amort_total_interest = 0
                amort_interest = 0
                ' Example: 24 entered becomes 0.24, and with a yearly rate and monthly terms it
                ' becomes 0.02 per period. Every other combination keeps the entered rate per
                ' period.
                amort_rate = TextBoxInterestRate.Text / 100
                If interest_type = "YEAR" Then
                    Select Case terms_type
                        Case "YEAR"
                        Case "MONTH"
                            amort_rate = amort_rate / 12
                        Case "DAY"
                    End Select
                End If

                amort_principal = 0
                addon = ""
                deducted = ""

                amort_service_fee_rate = TextBoxServiceFeeRate.Text / 100
                amort_service_fee = 0
                amort_total_service = 0


                amort_loan_amount = TextBoxLoanAmount.Text
                amort_terms = TextBoxTerms.Text
                amort_total_number = TextBoxNumberPayment.Text
                amort_interestAmortize = CheckBoxServiceFeeAmortize.Checked

                amort = 0
                amort_principal = 0
                amort_interest = 0
                amort_service_fee = 0

                If RadioButtonAddOn1.Checked Then
                    addon = "1"
                    deducted = "0"
                Else
                    addon = "0"
                    deducted = "1"
                End If

                ' Principal per payment is the loan split evenly and rounded to cents: 10,000 over
                ' 3 gives 3,333.33, and the final payment absorbs the remainder.
                amort_principal = Math.Round(amort_loan_amount / amort_total_number, 2)
                ' In the loop each row's interest is recomputed from the running balance and the
                ' rate, so these per-payment interest values are replaced before any row is
                ' written.
                amort_total_interest = Compute_TotalInterest()
                amort_interest = Math.Round(amort_total_interest / amort_total_number, 2)
                ' The balance starts at the principal, with add-on interest too: every period pays
                ' interest on the balance, so the add-on total in it would be billed again as
                ' principal.
                amort_total_loan_amount = amort_loan_amount ' principal
                If Not RadioButtonAddOn1.Checked Then
                    amort_interest = 0
                End If

                'service fee
                If CheckBoxServiceFeeAmortize.Checked Then
                    ' Example: a 10,000 loan with a 3% fee over 3 payments gives 33.33 per payment
                    ' and 100.00 in total, so the opening balance is 10,100.00.
                    amort_service_fee = Math.Round(amort_loan_amount * amort_service_fee_rate / amort_total_number, 2)
                    amort_total_service = Math.Round(amort_loan_amount * amort_service_fee_rate, 2)
                    amort_total_loan_amount = amort_total_loan_amount + amort_total_service
                Else
                    amort_service_fee = 0

                End If

                ' The running balance starts at the total, including any amortized fee. Each
                ' period's interest is charged on this balance.
                amort_loan = amort_total_loan_amount
                ' Row 0 carries the opening balance on the date granted, with no amount paid.
                .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@idproject", ProjectID)
                .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                .Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
                .Parameters.AddWithValue("@balance", amort_total_loan_amount)
                .ExecuteNonQuery()


                Dim carry_over As Boolean = False
                ' A first payment on or before the 15th starts semi-monthly dates on the
                ' first-half day, and a later one on the month end; the flag flips after each
                ' payment.
                If dtpMonthPay <= 15 Then
                    carry_over = True
                End If

                Dim first_half As String = "15"
                Dim second_half As String = "31"
                Dim not_add_first As Boolean = True
                ' With Variable Dates the two days come from the boxes instead of 15 and 31. Only
                ' the second-half day falls back to the month end when it makes no valid date.
                If CheckBoxVariableDates.Checked Then
                    first_half = TextBox1stHalf.Text
                    second_half = TextBox2ndHalf.Text
                End If


                ' The bound is the payment count held as a Double; the last pass takes the closing
                ' branch and leaves the loop with Exit For.
                For amrtCounter = 1 To amort_total_number


                    ' The last payment is handled apart so its principal clears whatever balance
                    ' the rounding left.
                    If amrtCounter = amort_total_number Then


                        ' With a single payment its date stays the first payment date.
                        If amort_total_number > 1 Then
                            '----------------------------- DATEADD Maturity DAte ---------------------------
                            Select Case ComboBoxModePayment.Text
                                ' The date moves by one period from the previous payment, in the
                                ' same way as the other payments below.
                                Case "DAILY"
                                    dtp = dtp.AddDays(1)
                                Case "MONTHLY"
                                    dtp = dtp.AddMonths(1)

                                    'check if end of month or not
                                    Dim dateTemp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                    If Not IsDateMdy(dateTemp) Then
                                        '31 february does not exist!

                                        Dim today As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                        ' The month's last day is the 1st plus one month minus one
                                        ' day: Feb 1 gives Mar 1, then Feb 28 or 29.
                                        Dim first_day As Date = ToDateMdy(today)
                                        first_day = first_day.AddMonths(1)
                                        first_day = first_day.AddDays(-1)
                                        dtp = first_day

                                    Else
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                        dtp = ToDateMdy(temp)
                                    End If


                                Case "WEEKLY"
                                    dtp = dtp.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    If carry_over Then
                                        ' After a month-end payment, the next falls on the
                                        ' first-half day of the following month.
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & first_half & "-" & Year(dtp).ToString
                                        Dim s As Date = ToDateMdy(temp)
                                        s = s.AddMonths(1)
                                        dtp = s
                                    Else

                                        ' After a first-half payment, the next falls on the
                                        ' second-half day of the same month, or on the month end
                                        ' when that day does not exist, e.g. 31 in April gives Apr
                                        ' 30.
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString
                                        If Not IsDateMdy(temp) Then
                                            Dim today2 As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                            Dim first_day2 As Date = ToDateMdy(today2)
                                            first_day2 = first_day2.AddMonths(1)
                                            first_day2 = first_day2.AddDays(-1)
                                            dtp = first_day2
                                        Else


                                            Dim s As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString)
                                            dtp = s

                                        End If

                                    End If

                                Case "QUARTERLY"
                                    dtp = dtp.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    dtp = dtp.AddMonths(6)
                                Case "ANNUAL"
                                    dtp = dtp.AddMonths(12)
                                Case "LUMPSUM"
                                    ' Lumpsum moves the date by the term taken as a number of
                                    ' days.
                                    dtp = dtp.AddDays(amort_terms)
                            End Select
                        End If

                        If amort_interestAmortize Then
                            ' The final principal is the remaining balance less this row's fee,
                            ' so the balance ends at zero without collecting the fee again. This
                            ' includes rounding residue. Example: 10,000 over 3 payments of
                            ' 3,333.33 leaves 3,333.34 here.
                            amort_principal = Math.Round(amort_loan - amort_service_fee, 2)
                            amort_interest = Math.Round(amort_loan * amort_rate, 2)
                            If Me.ComboBoxModePayment.SelectedIndex = 2 Then amort_interest = Math.Round(amort_interest / 2, 2)
                            amort_loan = Math.Round(amort_loan - amort_principal - amort_service_fee, 2)
                            amort = Math.Round(amort_principal + amort_interest + amort_service_fee, 2)
                        Else
                            ' Without an amortized fee the expression reduces to the remaining
                            ' balance, so the final principal is exactly what is left. In the
                            ' 10,000 over 3 example that is 3,333.34, and the balance ends at
                            ' zero.
                            amort_principal = Math.Round((amort_principal - (amort_principal - amort_loan)), 2)
                            amort_interest = Math.Round(amort_loan * amort_rate, 2)
                            If Me.ComboBoxModePayment.SelectedIndex = 2 Then amort_interest = Math.Round(amort_interest / 2, 2)
                            amort_loan = Math.Round((amort_loan - amort_principal), 2)
                            amort = Math.Round(amort_principal + amort_interest, 2)
                        End If



                        '----------------------------- Variable Amortization ---------------------------
                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                        .Parameters.AddWithValue("@pay_order", amrtCounter)
                        .Parameters.AddWithValue("@date_payment", Format(dtp, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", amort)
                        .Parameters.AddWithValue("@service", amort_service_fee)
                        .Parameters.AddWithValue("@interest", amort_interest)
                        .Parameters.AddWithValue("@principal", amort_principal)
                        .Parameters.AddWithValue("@balance", amort_loan)
                        .ExecuteNonQuery()
                        '----------------------------------------------------------------------------------


                        amort_date = dtp

                        '---- Updating of Loan Overview ----
                        .CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan=@idloan"
                        ' The loan record gets the last payment's amount, principal, interest and
                        ' fee, the last due date as maturity, and the total that includes any
                        ' amortized fee.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@total_loan_amount", amort_total_loan_amount)
                        .Parameters.AddWithValue("@amortization", amort)
                        .Parameters.AddWithValue("@principal", amort_principal)
                        .Parameters.AddWithValue("@interest", amort_interest)
                        .Parameters.AddWithValue("@service_fee", amort_service_fee)
                        .Parameters.AddWithValue("@maturity", Format(amort_date, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@addon", addon)
                        .Parameters.AddWithValue("@deducted", deducted)
                        .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                        .ExecuteNonQuery()
                        Me.DialogResult = Windows.Forms.DialogResult.OK

                        Exit For

                    Else

                        ' The first payment keeps the first payment date; semi-monthly moves it to
                        ' its 15th or month end.
                        If amrtCounter > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                            '----------------------------- DATEADD Maturity DAte ---------------------------

                            Select Case ComboBoxModePayment.Text
                                ' The mode's text picks the step; a mode not listed leaves the
                                ' date as it was.
                                Case "DAILY"
                                    dtp = dtp.AddDays(1)
                                ' Example: from Jan 31, adding a month gives Feb 28 or 29, which
                                ' is kept since Feb 31 is not a date. The next month gives Mar 28,
                                ' and the kept day 31 turns it back into Mar 31.
                                Case "MONTHLY"
                                    ' not_add_first is true only on the first pass, which reaches
                                    ' here only for semi-monthly; it keeps that payment in the
                                    ' first payment's own month.
                                    If Not not_add_first Then
                                        dtp = dtp.AddMonths(1)
                                    End If

                                    'check if end of month or not
                                    Dim dateTemp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                    If Not IsDateMdy(dateTemp) Then

                                        '31 february does not exist!
                                        Dim today As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                        Dim first_day As Date = ToDateMdy(today)
                                        first_day = first_day.AddMonths(1)
                                        first_day = first_day.AddDays(-1)
                                        dtp = first_day

                                    Else

                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & dtpMonthPay & "-" & Year(dtp).ToString
                                        dtp = ToDateMdy(temp)
                                    End If


                                Case "WEEKLY"
                                    dtp = dtp.AddDays(7)
                                Case "SEMI-MONTHLY"
                                    ' Example with the default days: a first payment on Mar 10
                                    ' gives Mar 15, Mar 31, Apr 15, Apr 30 and May 15. One on Mar
                                    ' 20 gives Mar 31, Apr 15 and Apr 30.
                                    If carry_over Then
                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & first_half & "-" & Year(dtp).ToString
                                        Dim s As Date = ToDateMdy(temp)
                                        If Not not_add_first Then
                                            s = s.AddMonths(1)
                                        End If
                                        dtp = s
                                    Else

                                        Dim temp As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString

                                        If Not IsDateMdy(temp) Then

                                            Dim today As String = Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-01" & "-" & Year(dtp).ToString
                                            Dim first_day As Date = ToDateMdy(today)
                                            first_day = first_day.AddMonths(1)
                                            first_day = first_day.AddDays(-1)
                                            dtp = first_day


                                        Else


                                            Dim s As Date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(dtp).ToString, 2) & "-" & second_half & "-" & Year(dtp).ToString)
                                            dtp = s

                                        End If


                                    End If

                                Case "QUARTERLY"
                                    dtp = dtp.AddMonths(3)
                                Case "SEMI-ANNUAL"
                                    dtp = dtp.AddMonths(6)
                                Case "ANNUAL"
                                    dtp = dtp.AddMonths(12)
                                Case "LUMPSUM"
                                    dtp = dtp.AddDays(amort_terms)
                            End Select
                        End If

                        ' Interest is the rate times the balance still owed, so it falls as
                        ' principal is repaid. Example: 10,000 over 3 at 2% gives interest of
                        ' 200.00, 133.33 and 66.67 as the balance falls to 6,666.67 and then
                        ' 3,333.34.
                        amort_interest = Math.Round(amort_loan * amort_rate, 2)

                        ' Index 2 of ComboBoxModePayment gets half the period interest (the fee is
                        ' already spread over the payment count), so this depends on the item order
                        ' of that list. The final payment above is halved the same way.
                        If Me.ComboBoxModePayment.SelectedIndex = 2 Then
                            amort_interest = Math.Round(amort_interest / 2, 2)

                        End If

                        ' Each payment is principal plus this period's interest plus the fee, and
                        ' the balance drops by principal and fee only, so interest never enters
                        ' the balance.
                        amort = Math.Round(amort_principal + amort_interest + amort_service_fee, 2)

                        amort_loan = Math.Round(amort_loan - amort_principal - amort_service_fee, 2)

                        '----------------------------- Variable Amortization ---------------------------
                        .CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@idproject", ProjectID)
                        .Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                        .Parameters.AddWithValue("@pay_order", amrtCounter)
                        .Parameters.AddWithValue("@date_payment", Format(dtp, "yyyy-MM-dd"))
                        .Parameters.AddWithValue("@amount", amort)
                        .Parameters.AddWithValue("@service", amort_service_fee)
                        .Parameters.AddWithValue("@interest", amort_interest)
                        .Parameters.AddWithValue("@principal", amort_principal)
                        .Parameters.AddWithValue("@balance", amort_loan)
                        .ExecuteNonQuery()


                        ' Flipping after every payment makes semi-monthly dates alternate between
                        ' the two halves of the month.
                        If carry_over Then
                            carry_over = False
                        Else
                            carry_over = True
                        End If

                        If not_add_first Then
                            not_add_first = False
                        End If


                    End If
                Next amrtCounter


                ' COMMIT comes only after every row and the loan update succeeded. The grid is
                ' then reloaded and the summary boxes show the last payment's figures and its date
                ' as maturity.
                .CommandText = "COMMIT"
                .ExecuteNonQuery()
                FillData_Amortization()
                TextBoxAmortization.Text = FormatNumber(amort, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxPrincipal.Text = FormatNumber(amort_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxInterest.Text = FormatNumber(amort_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxServiceFee.Text = FormatNumber(amort_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxTotalLoanAmount.Text = FormatNumber(amort_total_loan_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
                DateTimePickerMaturityDate.Value = dtp

                Dim message As String = "Amortization created successfully."
                MsgBox(message, MsgBoxStyle.Information, Me.Text)
            End With

        Catch ex As Exception
            ' ROLLBACK is sent in its own Try so that an error there cannot hide the original
            ' error, which is shown next.
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' CalculateAmort_Straight: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.StraightAmortization.vb)
    ''' <summary>
    ''' Rebuilds the straight-line schedule. It deletes existing amort rows and writes an opening
    ''' row 0 plus one row per payment, with due dates set by payment mode. It then updates the loan
    ''' totals and refreshes the screen.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim cmd As New MySqlCommand
        Dim vPaymentAmount As Double = 0
        Dim ils_day_payment As Integer = 0
        Try
            Dim vMonthly As Boolean
            Dim vIsAddOn, vIsDeducted As String
            Dim vDateTimePickerDueDate, vDateTimePickerDateGranted As Date
            Dim vLastDayOfMonth, vMonth As String
            Dim vsemi_monthly As Boolean
            Dim vDateTimePickerSecondPayment As Date
            Dim vLoanAmount, vTotal_TotalLoanAmount, vAmortization, vInterestAmount, vTotalInterest As Double
            Dim vServiceFeeAmortize As Boolean
            Dim vTotalLoanAmount, vPrinciple, vServiceFee, vTermLoan, vNumberPayment As Double
            Dim vTotalServiceFee As Double
            Dim vServiceFeeRate, vInterestRate As Double
            Dim vInterestAmountDuplicate, vPrincipleDuplicate, vServiceFeeDuplicate As Double
            Dim vNextDate As Date
            Dim vFirstOfMonth As String
            Cursor = Cursors.WaitCursor
            vDateTimePickerDateGranted = Me.DateTimePickerDateGranted.Value
            vDateTimePickerDueDate = Me.DateTimePickerFirstPayment.Value
            ' The first payment's day is kept so monthly dates can return to it after a short
            ' month.
            ils_day_payment = vDateTimePickerDueDate.Day
            cmd.Connection = myConn
            ' The delete and the inserts run in one transaction: a box that fails to convert
            ' below rolls the delete back.
            cmd.CommandText = "START TRANSACTION"
            cmd.ExecuteNonQuery()
            'Delete amort records if it is existing
            cmd.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.ExecuteNonQuery()

            vTotalLoanAmount = TextBoxLoanAmount.Text
            vTotal_TotalLoanAmount = 0
            vTotalInterest = 0
            vInterestAmount = 0
            vInterestRate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            vPrinciple = 0
            vIsAddOn = ""
            vIsDeducted = ""
            vServiceFeeRate = TextBoxServiceFeeRate.Text / 100
            vServiceFee = 0
            vTotalServiceFee = 0

            vLoanAmount = TextBoxLoanAmount.Text
            vTermLoan = TextBoxTerms.Text
            vNumberPayment = TextBoxNumberPayment.Text
            vServiceFeeAmortize = CheckBoxServiceFeeAmortize.Checked
            vPrinciple = 0
            vServiceFee = 0
            vInterestAmount = 0
            vAmortization = 0
            If RadioButtonAddOn1.Checked = True Then
                vIsAddOn = "1"
                vIsDeducted = "0"
            Else
                vIsAddOn = "0"
                vIsDeducted = "1"
            End If
            ' Example: 12,000 over 12 payments with 1,440 of add-on interest gives principal
            ' 1,000, interest 120 and a payment of 1,120, with an opening balance of 13,440.
            vPrinciple = Math.Round(vLoanAmount / vNumberPayment, 2)
            vTotalInterest = Compute_TotalInterest()
            vInterestAmount = Math.Round(vTotalInterest / vNumberPayment, 2)
            vTotal_TotalLoanAmount = vLoanAmount
            ' Add-on interest goes into the balance and is spread over the payments; with deducted
            ' interest the payments carry none.
            If RadioButtonAddOn1.Checked Then
                vTotal_TotalLoanAmount = vLoanAmount + vTotalInterest
            Else
                vInterestAmount = 0
            End If
            If (CheckBoxServiceFeeAmortize.Checked = True) Then
                vServiceFee = Math.Round(vLoanAmount * vServiceFeeRate / vNumberPayment, 2)
                vTotalServiceFee = Math.Round(vLoanAmount * vServiceFeeRate, 2)
                vTotal_TotalLoanAmount = vTotal_TotalLoanAmount + vTotalServiceFee
            Else
                vServiceFee = 0
            End If
            ' From here vTotalLoanAmount is the running balance, while vTotal_TotalLoanAmount
            ' keeps the full total for row 0 and the loan record.
            vTotalLoanAmount = vTotal_TotalLoanAmount
            vAmortization = Math.Round(vPrinciple + vInterestAmount + vServiceFee, 2)
            ' The first payment's figures are set aside for the loan record and the summary boxes,
            ' since the last payment changes vPrinciple.
            vPrincipleDuplicate = vPrinciple
            vInterestAmountDuplicate = vInterestAmount
            vServiceFeeDuplicate = vServiceFee
            cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, " &
                    "principal, balance) values(@idproject, @idloan, '0', @date_payment, '0', '0', '0', @balance)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@idloan", Loan_ID)
            cmd.Parameters.AddWithValue("@date_payment", Format(Me.DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@balance", vTotal_TotalLoanAmount)
            cmd.ExecuteNonQuery()

            vMonthly = False
            ' A first payment on or before the 15th makes the second semi-monthly date that
            ' month's end. A later one makes it the first-half day of the next month, and the flag
            ' flips after each payment.
            If ils_day_payment <= 15 Then
                vMonthly = True
            End If

            vMonth = "15"
            vLastDayOfMonth = "31"

            vsemi_monthly = True
            If Me.CheckBoxVariableDates.Checked Then
                vMonth = Me.TextBox1stHalf.Text
                vLastDayOfMonth = Me.TextBox2ndHalf.Text
            End If

            Dim ctr As Integer
            For ctr = 1 To vNumberPayment
                ' The last payment is handled apart so its principal takes up the rounding left in
                ' the balance, and the loan record is updated before the loop ends.
                If ctr = vNumberPayment Then
                    If vNumberPayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case "DAILY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(1)
                            Case "MONTHLY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(1)
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                    vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                    vNextDate = ToDateMdy(vFirstOfMonth)
                                    vNextDate = vNextDate.AddMonths(1)
                                    vNextDate = vNextDate.AddDays(-1)
                                    vDateTimePickerDueDate = vNextDate
                                Else
                                    vDateTimePickerDueDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString)
                                End If
                            Case "WEEKLY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(7)
                            Case "SEMI-MONTHLY"
                                If vMonthly Then
                                    vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                    If Not vsemi_monthly Then
                                        vNextDate = vNextDate.AddMonths(1)
                                    End If
                                    vDateTimePickerDueDate = vNextDate
                                Else
                                    If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                        vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                        vNextDate = ToDateMdy(vFirstOfMonth)
                                        If Not vsemi_monthly Then
                                            vNextDate = vNextDate.AddMonths(1)
                                        End If
                                        vNextDate = vNextDate.AddDays(-1)
                                        vDateTimePickerDueDate = vNextDate
                                    Else
                                        vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                        vDateTimePickerDueDate = vNextDate
                                    End If
                                End If
                            Case "QUARTERLY"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(6)
                            Case "ANNUAL"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(12)
                            Case "LUMPSUM"
                                vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(vTermLoan)
                        End Select
                    End If
                    If vServiceFeeAmortize Then
                        ' The principal becomes the balance less this payment's interest and fee,
                        ' so the balance ends at zero. Example: 10,000 over 3 with no interest or
                        ' fee leaves 3,333.34, which becomes the final principal.
                        vPrinciple = Math.Round(vPrinciple - (vPrinciple + vInterestAmount + vServiceFee - vTotalLoanAmount), 2)
                        vTotalLoanAmount = Math.Round(vTotalLoanAmount - vPrinciple - vInterestAmount - vServiceFee, 2)
                        vPaymentAmount = Math.Round(vPrinciple + vInterestAmount + vServiceFee, 2)
                    Else
                        vPrinciple = Math.Round(vPrinciple - (vPrinciple + vInterestAmount - vTotalLoanAmount), 2)
                        vTotalLoanAmount = Math.Round(vTotalLoanAmount - vPrinciple - vInterestAmount, 2)
                        vPaymentAmount = Math.Round(vPrinciple + vInterestAmount, 2)
                    End If

                    cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, " &
                        "principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.Parameters.AddWithValue("@pay_order", ctr)
                    cmd.Parameters.AddWithValue("@date_payment", Format(vDateTimePickerDueDate, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@amount", vPaymentAmount)
                    cmd.Parameters.AddWithValue("@service", vServiceFee)
                    cmd.Parameters.AddWithValue("@interest", vInterestAmount)
                    cmd.Parameters.AddWithValue("@principal", vPrinciple)
                    cmd.Parameters.AddWithValue("@balance", vTotalLoanAmount)
                    cmd.ExecuteNonQuery()
                    vDateTimePickerSecondPayment = vDateTimePickerDueDate
                    'Update  important information in loan
                    cmd.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, " &
                            "l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, " &
                            "l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted " &
                            "WHERE l.idloan=@idloan"
                    ' The loan record gets the first payment's figures set aside earlier rather
                    ' than the adjusted last ones, with the last due date as maturity.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@total_loan_amount", vTotal_TotalLoanAmount)
                    cmd.Parameters.AddWithValue("@amortization", vAmortization)
                    cmd.Parameters.AddWithValue("@principal", vPrincipleDuplicate)
                    cmd.Parameters.AddWithValue("@interest", vInterestAmountDuplicate)
                    cmd.Parameters.AddWithValue("@service_fee", vServiceFeeDuplicate)
                    cmd.Parameters.AddWithValue("@maturity", Format(vDateTimePickerSecondPayment, "yyyy-MM-dd"))
                    cmd.Parameters.AddWithValue("@addon", vIsAddOn)
                    cmd.Parameters.AddWithValue("@deducted", vIsDeducted)
                    cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                    cmd.ExecuteNonQuery()
                    Me.DialogResult = DialogResult.OK
                    Exit For
                End If
                ' The first payment keeps the first payment date in every mode, semi-monthly
                ' included; from the second on, the date moves by the mode.
                If ctr > 1 Then
                    Select Case ComboBoxModePayment.Text
                        Case "DAILY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(1)
                        ' Example: from Jan 31, adding a month gives Feb 28 or 29, kept since Feb
                        ' 31 is not a date. The next month gives Mar 28, which the kept day turns
                        ' back into Mar 31.
                        Case "MONTHLY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(1)
                            If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                vNextDate = ToDateMdy(vFirstOfMonth)
                                vNextDate = vNextDate.AddMonths(1)
                                vNextDate = vNextDate.AddDays(-1)
                                vDateTimePickerDueDate = vNextDate
                            Else
                                vDateTimePickerDueDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & ils_day_payment & "-" & Year(vDateTimePickerDueDate).ToString)
                            End If
                        Case "WEEKLY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(7)
                        Case "SEMI-MONTHLY"
                            ' Example with the default days: a first payment on Mar 10 gives Mar
                            ' 10, Mar 31, Apr 15 and Apr 30. One on Mar 20 gives Mar 20, Apr 15
                            ' and Apr 30.
                            If vMonthly Then
                                vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                If Not vsemi_monthly Then
                                    vNextDate = vNextDate.AddMonths(1)
                                End If
                                vDateTimePickerDueDate = vNextDate
                            Else
                                If Not IsDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString) Then
                                    ' The month end is the 1st plus one month minus one day: Apr 1
                                    ' gives May 1, then Apr 30.
                                    vFirstOfMonth = Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-01-" & Year(vDateTimePickerDueDate).ToString
                                    vNextDate = ToDateMdy(vFirstOfMonth)
                                    If Not vsemi_monthly Then
                                        vNextDate = vNextDate.AddMonths(1)
                                    End If
                                    vNextDate = vNextDate.AddDays(-1)
                                    vDateTimePickerDueDate = vNextDate
                                Else
                                    vNextDate = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(vDateTimePickerDueDate).ToString, 2) & "-" & vLastDayOfMonth & "-" & Year(vDateTimePickerDueDate).ToString)
                                    vDateTimePickerDueDate = vNextDate
                                End If
                            End If
                        Case "QUARTERLY"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(3)
                        Case "SEMI-ANNUAL"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(6)
                        Case "ANNUAL"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddMonths(12)
                        Case "LUMPSUM"
                            vDateTimePickerDueDate = vDateTimePickerDueDate.AddDays(vTermLoan)
                    End Select
                End If
                vPaymentAmount = Math.Round(vPrinciple + vInterestAmount + vServiceFee, 2)
                ' The balance drops by the whole payment, interest included, since add-on interest
                ' is already in it: 13,440 less 1,120 leaves 12,320.
                vTotalLoanAmount = Math.Round(vTotalLoanAmount - vPrinciple - vInterestAmount - vServiceFee, 2)

                cmd.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, " &
                "principal, balance) values(@idproject, @idloan, @pay_order, @date_payment, @amount, @service, @interest, @principal, @balance)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idloan", Loan_ID)
                cmd.Parameters.AddWithValue("@pay_order", ctr)
                cmd.Parameters.AddWithValue("@date_payment", Format(vDateTimePickerDueDate, "yyyy-MM-dd"))
                cmd.Parameters.AddWithValue("@amount", vPaymentAmount)
                cmd.Parameters.AddWithValue("@service", vServiceFee)
                cmd.Parameters.AddWithValue("@interest", vInterestAmount)
                cmd.Parameters.AddWithValue("@principal", vPrinciple)
                cmd.Parameters.AddWithValue("@balance", vTotalLoanAmount)
                cmd.ExecuteNonQuery()
                ' Flipping after every payment makes semi-monthly dates alternate between the two
                ' halves of the month.
                If vMonthly Then
                    vMonthly = False
                Else
                    vMonthly = True
                End If
                If vsemi_monthly Then
                    vsemi_monthly = False
                End If
            Next

            ' COMMIT comes only after every row and the loan update succeeded. The summary boxes
            ' then show the first payment's figures, and the maturity box shows the last due date.
            cmd.CommandText = "COMMIT"
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()
            FillData_Amortization()
            Me.TextBoxAmortization.Text = FormatNumber(vAmortization, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxPrincipal.Text = FormatNumber(vPrincipleDuplicate, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxInterest.Text = FormatNumber(vInterestAmountDuplicate, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxServiceFee.Text = FormatNumber(vServiceFeeDuplicate, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.TextBoxTotalLoanAmount.Text = FormatNumber(vTotal_TotalLoanAmount, 2, TriState.True, TriState.True, TriState.UseDefault)
            Me.DateTimePickerMaturityDate.Value = vDateTimePickerDueDate
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)
        Catch ex As Exception
            ' The rollback has its own Try so that a failure there cannot replace the error
            ' message shown next.
            Try
                cmd.CommandText = "ROLLBACK"
                cmd.Parameters.Clear()
                cmd.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' GetAvailableDocNum: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.Members.vb)
    ' GetAvailableDocNum: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Function GetAvailableDocNum(ByVal iddoc_type As String) As DOCUMENT_NUMBER_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        ' The returned items keep the fields set by New unless a usable number is found, and the
        ' caller treats an unset iddoc_num as no number.
        Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
        Dim documentnumberitemsnothing As DOCUMENT_NUMBER_ITEMS
        documentnumberitemsnothing = documentnumberitems
        Dim strsql As String

        Try
            cmd.Connection = myConn
            ' Each call takes the single lowest unused number of the type.
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type)

            da.SelectCommand = cmd

            da.Fill(dt)

            Dim dt_doc_num As DataTable = dt
            If dt_doc_num.Rows.Count > 0 Then

                strsql = dt_doc_num.Rows(0)("iddoc_num").ToString

                ' A number that Check_Tran_Exist reports as already held by a transaction is
                ' marked used anyway, so the next call moves on to the next number. Nothing is
                ' returned this time.
                If Not Check_Tran_Exist(strsql) Then 'check if already exist on tran
                    documentnumberitemsnothing.iddoc_num = dt_doc_num.Rows(0)("iddoc_num").ToString
                    documentnumberitemsnothing.doc_num = dt_doc_num.Rows(0)("doc_num").ToString

                    cmd.Parameters.Clear()
                    ' The number is marked used as soon as it is picked, on its own and outside
                    ' any transaction, before the voucher that will hold it is saved.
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
            ' A database error is only shown, and the items go back without a number.
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try

        Return documentnumberitemsnothing

    End Function

End Class
