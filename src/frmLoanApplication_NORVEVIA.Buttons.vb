Imports MySql.Data.MySqlClient

' Handlers of this screen's buttons, and the members they call, as in frmLoanApplication_Restructure
' (the same controls, adapters and tables).
Partial Public Class frmLoanApplication_NORVEVIA

    ' ButtonAddCheck_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ' ButtonAddCheck.Click: as in frmLoanApplicationStraight_CMDM
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    ' Both flags are Booleans, so And works as a logical test here: the handler stops only when
    ' the user is neither an administrator nor holds AddRight.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    ' Checks need a saved loan because each new PDC row gets idloan = Loan_ID.
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' A posted loan is left untouched, and no message is shown.
    If CheckBoxPosted.Checked Then Exit Sub
    ' The checks copy their dates and amounts from the schedule rows, so with no schedule there is
    ' nothing to copy.
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Or evaluates all three tests; each is a plain text comparison, so that is harmless here.
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' This rejects empty or non-numeric text before the CDbl calls below, which would otherwise
    ' throw.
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
    ' A count of 0 gets past the capacity test above, so it is refused here. The "" test can't be
    ' reached, because IsNumeric already rejected empty text.
    If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      ' Answering No only leaves the handler, and nothing has been changed yet.
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' The rows currently in the PDC table set where numbering resumes, so the new checks
      ' continue after the last check already held.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' The starting check number must be an integer. CInt throws on other text, and the Catch
          ' shows the message before any row has been added.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          ' The bank id comes from the IDBankPDC field, not from the bank text boxes, which supply
          ' only the account text.
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' CInt(CDbl(...)) rounds a fractional count to the nearest integer, with ties going to
          ' the even number: "2.6" gives 3 and "2.5" gives 2.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          ' The loop index is also the schedule row index. Check k, counted across old and new
          ' checks, pays schedule row k, so row 0 (the opening balance) never receives a check.
          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            ' Each value is copied from the schedule row, so the check carries that instalment's
            ' pay order, due date, amount and its principal and interest split.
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
              ' Check numbers run on from the entered one: starting at 1001 with three checks
              ' gives 1001, 1002 and 1003.
              myDataRow("check_number") = check_number
              myDataRow("check_amount") = check_amount
              myDataRow("principal") = check_amount_pricipal
              myDataRow("interest") = check_amount_interest
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            check_number = check_number + 1
          Next
          ' Validate pushes any pending edit in the focused control into its data, EndEdit closes
          ' the current grid edit, and only then does Update send the new rows to the database in
          ' a single call.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          ' Reloading after the save brings back the stored rows, so the grid and totals show what
          ' the database now holds.
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

    ' ButtonCalculateAmort_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonCalculateAmort_Click(sender As Object, e As EventArgs) Handles ButtonCalculateAmort.Click, ButtonCalculateAmort2.Click
        ' The schedule is built for a saved, unposted loan with amount, terms and payments set.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' The schedule rows are keyed by idloan, so the loan must exist in the database first.
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If CheckBoxPosted.Checked Then Exit Sub
        ' OrElse keeps CDbl from running on non-numeric text, which would throw inside the
        ' handler.
        If Not IsNumeric(TextBoxLoanAmount.Text) OrElse CDbl(TextBoxLoanAmount.Text) <= 0 Then
            MsgBox("Please enter the loan amount.", MsgBoxStyle.Information, Me.Text)
            TextBoxLoanAmount.Focus()
            Exit Sub
        End If
        ' Both schedule routines divide by the number of payments, so zero or non-numeric text is
        ' refused here. Focus goes to the terms box because the payment count is taken from terms
        ' and mode.
        If Not IsNumeric(TextBoxNumberPayment.Text) OrElse CDbl(TextBoxNumberPayment.Text) <= 0 Then
            MsgBox("Please enter the terms and mode of payment.", MsgBoxStyle.Information, Me.Text)
            TextBoxTerms.Focus()
            Exit Sub
        End If
        ' The schedule is written straight to the amort table, so FillData_Amortization must run
        ' afterwards to show the new rows in the grid.
        CalculateAmortization()
        FillData_Amortization()
        RefreshTotals_Amortization()
    End Sub

    ' ButtonCheckVoucher_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonCheckVoucher_Click(sender As Object, e As EventArgs) Handles ButtonCheckVoucher.Click
        ' Creates the voucher that releases the loan from its Net Proceeds lines (once per loan).
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If Loan_ID <= 0 Then
            MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' IDTran above zero means this loan already has a voucher header, and a second one would
        ' duplicate the release.
        If IDTran > 0 Then
            MsgBox("The voucher is already created.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The voucher details are copied row by row from this table, so an empty table would
        ' produce a header with no lines.
        If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
            MsgBox("No net proceeds. Please compute them first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The wait cursor is reset in AddNewCheckVoucher's Finally block.
        Me.Cursor = Cursors.WaitCursor
        AddNewCheckVoucher()
        ' With a bank and a check picked, the check pays the net proceeds and balances the voucher.
        If IDBank > 0 And IDCheck > 0 Then AddCheckItem()
        ' If the voucher could not be created, IDTran is still 0 at this point.
        FillData_TranDetCV(IDTran)
    End Sub

    ' ButtonCompute_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.NetProceeds.vb)
    Private Sub ButtonCompute_Click(sender As Object, e As EventArgs) Handles ButtonCompute.Click
        ' Every permission, posted and duplicate check is made inside ComputeNetProceed, so this
        ' button adds no checks of its own.
        ComputeNetProceed()
    End Sub

    ' ButtonDeleteAll_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonDeleteAll_Click(sender As Object, e As EventArgs) Handles ButtonDeleteAll.Click
        ' Removes every Net Proceeds line of this (unposted) loan, so they can be computed again.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Tables.Count is tested first so that reading Tables(0) cannot fail when the DataSet
            ' was never filled.
            If myDataSetTranDet.Tables.Count = 0 OrElse myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Delete all the items?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            ' Delete only marks a saved row as Deleted. The adapter's Update then sends the
            ' deletes, and already-deleted rows are skipped so Delete is not called on them twice.
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then row.Delete()
            Next
            ' After this save, ComputeNetProceed's "already computed" test finds no
            ' idloan_previous row for this loan, so the lines can be computed again.
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonDeleteItem_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.NetProceeds.vb)
    Private Sub ButtonDeleteItem_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItem.Click
        Try

            ' Nested form of the same rule as the other handlers: non-administrators need
            ' AddRight.
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            ' DefaultButton2 makes No the default answer, so pressing Enter on the prompt does not
            ' delete the row.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then

                ' RemoveCurrent deletes the row at the binding source's current position, which is
                ' the row selected in the grid. Update then removes it from the database.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonOutstandingLoan_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonOutstandingLoan_Click(sender As Object, e As EventArgs) Handles ButtonOutstandingLoan.Click
        ' Pays a released loan of the client out of these proceeds: the principal it still owes is
        ' credited to that loan on the Net Proceeds tab.
        Try
            ' Only saved, unposted loans accept a payoff line, because the new line carries idloan
            ' = Loan_ID.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If Loan_ID <= 0 Then
                MsgBox("Please save the loan application first.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' The client id is passed in so the selection dialog is opened for this loan's client.
            fSelectLoanPostedRelease.idclient_pass = Client_ID
            If fSelectLoanPostedRelease.ShowDialog() = DialogResult.OK Then
                ' The returned principal is rounded to cents before it is written to both credit
                ' columns.
                Dim amount As Double = Math.Round(CDbl(fSelectLoanPostedRelease.Principal_return), 2)
                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row("idloan") = Loan_ID
                ' idloan_previous holds the selected older loan, not this one. AddNewCheckVoucher
                ' later copies it into the voucher detail and links it with TrandetLoanAdd.
                ' Because it differs from Loan_ID, ComputeNetProceed's duplicate test does not
                ' count this row.
                row("idloan_previous") = fSelectLoanPostedRelease.Idloan_return
                row("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                row("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                row("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                row("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                row("idclient") = fSelectLoanPostedRelease.Idclient_return
                row("client_code") = fSelectLoanPostedRelease.client_code_return
                row("account_name") = fSelectLoanPostedRelease.client_name_return
                row("debit") = 0
                ' credit feeds the Net Proceeds side, and credit2 is the value AddNewCheckVoucher
                ' copies into the voucher's credit, so both carry the full payoff.
                row("credit") = amount
                row("debit2") = 0
                row("credit2") = amount
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                ' The line is saved at once rather than waiting for a later save.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ButtonPrintLoan_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.DiminishingAmortization.vb)
    Private Sub ButtonPrintLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintLoan.Click
        ' Printing is only allowed for administrators or users with AddRight; anyone else sees
        ' nothing happen.
        If gbAdminStatus = True Or AddRight = True Then
            fPrintingLoanApplication.idloan_pass = Loan_ID
            fPrintingLoanApplication.idclient_pass = Client_ID
            ' The document date passed to the report is the server's date, not the local clock.
            fPrintingLoanApplication.doc_date_pass = GetServerDate()

            Dim myPRINTING_PARAMETERS As ModuleStructures.PRINTING_PARAMETERS
            myPRINTING_PARAMETERS = New ModuleStructures.PRINTING_PARAMETERS
            ' The parameters come from the printing setup stored under "LOAN APPLICATION", and
            ' they replace the empty structure created on the line above.
            myPRINTING_PARAMETERS = GetPrintingParameters("LOAN APPLICATION")
            fPrintingLoanApplication.printing_font_size_pass = myPRINTING_PARAMETERS.printing_font_size
            fPrintingLoanApplication.printing_font_style_pass = myPRINTING_PARAMETERS.printing_font
            ' An empty font size is taken to mean the printing setup was never entered, so the
            ' report is not opened.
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
        ' The statement form is created again whenever it was never made or has been closed and
        ' disposed, since a disposed form can't be shown again.
        If fReportClientStatement Is Nothing OrElse fReportClientStatement.IsDisposed Then fReportClientStatement = New frmReportClientStatement2
        fReportClientStatement.idclient_pass = Client_ID
        fReportClientStatement.client_code_pass = TextBoxClientCode.Text
        fReportClientStatement.account_name_pass = TextBoxClientName.Text
        fReportClientStatement.ShowDialog()
    End Sub

    ' ButtonSearch_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.CoMakersAndSearch.vb)
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        ' Loan_ID and Client_ID change only when the user confirms a loan in the dialog.
        If fSelectLoanAll.ShowDialog = DialogResult.OK Then
            ' DoEvents lets the screen repaint after the dialog closes, before the reload.
            Application.DoEvents()
            Loan_ID = fSelectLoanAll.Idloan_return
            Client_ID = fSelectLoanAll.Idclient_return
            ' RefreshLoan reloads the form from the newly set Loan_ID and Client_ID.
            RefreshLoan()
        End If
    End Sub

    ' ButtonSelectDocNumber_Click: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    Private Sub ButtonSelectDocNumber_Click(sender As Object, e As EventArgs) Handles ButtonSelectDocNumber.Click
        ' Gives an unposted loan another unused loan number; the old number is freed.
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' There must be a loaded loan row, since row 0 is read and written below.
            If myDataSetLoan.Tables.Count = 0 OrElse myDataSetLoan.Tables(0).Rows.Count = 0 Then Exit Sub
            ' The dialog is given the loan's document type, so only numbers of that type are
            ' offered.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                ' Appending "" turns a DBNull iddoc_num into an empty string, so a loan without a
                ' number compares cleanly.
                Dim old_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num") & ""
                Dim new_iddoc_num As String = fSelectDocumentUnused.iddoc_num_return
                ' A cancelled pick (empty) or the same number leaves everything unchanged.
                If new_iddoc_num = "" Or new_iddoc_num = old_iddoc_num Then Exit Sub
                myDataSetLoan.Tables(0).Rows(0)("iddoc_num") = new_iddoc_num
                TextBoxLoanNumber.Text = fSelectDocumentUnused.doc_num_return
                ' The new number is marked used and the old one released, so the old number can be
                ' picked again later; an empty old number has nothing to release.
                DocumentUsed(new_iddoc_num)
                If old_iddoc_num <> "" Then DocumentUnUsed(old_iddoc_num)
                ' The loan row is only written back when it already exists in the database.
                If Loan_ID > 0 Then
                    myBindingSourceLoan.EndEdit()
                    myAdapterLoan.Update(myDataSetLoan.Tables(0))
                End If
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
        ' Only RadioButtonDiminishing is tested here, so every other choice runs the straight
        ' routine.
        If RadioButtonDiminishing.Checked Then
            CalculateAmort_Declining()
        Else
            CalculateAmort_Straight()
        End If
    End Sub

    ' AddNewCheckVoucher: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ' AddNewCheckVoucher: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb), on a cash
    ' disbursement (CV) number: View Voucher opens it in frmTranCashDisbursementCheck_View.
    Private Sub AddNewCheckVoucher() 'new version - transaction and detail

        ' The header row is created before the Try so the Catch can read its RowState and tell
        ' whether it reached the database.
        Dim myrow As DataRow = myDataSetTran.Tables(0).NewRow
        ' The document type id is looked up by the name "CASH DISBURSEMENT", and the voucher is
        ' numbered from that type's numbers.
        Dim iddoc_type As String = GetDocTypeID("CASH DISBURSEMENT")

        Try
            ' Not binds tighter than And, so this reads as (not administrator) and (no AddRight).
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
            ' GetAvailableDocNum marks the number used in doc_num as it hands it out, and returns
            ' an empty result when none is free or the number is already on a transaction.
            documentnumberitems = GetAvailableDocNum(iddoc_type)
            iddoc_num = documentnumberitems.iddoc_num
            ' Comparing a String with Nothing using = is true for Nothing and for "", so an empty
            ' result stops here before any row is written.
            If iddoc_num = Nothing Then
                Exit Sub
            End If
            doc_num = documentnumberitems.doc_num

            myrow("idproject") = ProjectID
            myrow("iddoc_num") = iddoc_num
            myrow("idusers") = gsUserID
            myrow("iddoc_type") = iddoc_type
            ' The voucher is dated on the server's date, and the picker shows the date that is
            ' stored.
            DateTimePickerDocDate.Value = GetServerDate()

            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            myrow("doc_date") = DateTimePickerDocDate.Value

            myrow("cancelled") = False
            myrow("posted") = False
            myrow("date_created") = GetServerDate()
            myrow("update_tag") = False

            ' The header is saved alone first, so the id read right after it belongs to this
            ' voucher and the details can refer to it.
            myDataSetTran.Tables(0).Rows.Add(myrow)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            IDTran = GetLastID()

            ' CV_iddoc_num is read back for the new transaction id, and the catch block clears it
            ' if a later step fails.
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)

            DocumentUsed(iddoc_num)

            TextBoxCVDocNum.Text = doc_num

            ' TranDT_dt refers to the same Net Proceeds table, so the loop reads the rows
            ' currently loaded on that tab.
            Dim TranDT_dt = myDataSetTranDet.Tables(0)

            ' With no Net Proceeds rows, only the header exists and the loan is not linked to it,
            ' since the link is set inside this block.
            If TranDT_dt.Rows.Count > 0 Then

                Dim i = 0
                For i = 0 To TranDT_dt.Rows.Count - 1

                    stridgl4 = TranDT_dt.Rows(i)("idgl4")
                    str_gl4_code = TranDT_dt.Rows(i)("gl4_code")
                    str_gl4_name = TranDT_dt.Rows(i)("gl4_name")
                    idclient = TranDT_dt.Rows(i)("idclient")
                    str_client_code = TranDT_dt.Rows(i)("client_code")
                    str_account_name = TranDT_dt.Rows(i)("account_name")
                    ' debit2 and credit2 become the voucher's debit and credit, so Net Proceeds
                    ' lines with net_proceed off, which carry amounts only in the second pair,
                    ' still post in full.
                    debit = TranDT_dt.Rows(i)("debit2")
                    credit = TranDT_dt.Rows(i)("credit2")

                    ' Appending "" turns DBNull into an empty string, and the optional loan and
                    ' account-register links below are set only when these are not empty.
                    idloan = TranDT_dt.Rows(i)("idloan_previous") & ""
                    doc_num_loan = TranDT_dt.Rows(i)("doc_num_loan") & ""
                    idaccount_register = TranDT_dt.Rows(i)("idaccount_register") & ""
                    doc_num_ar = TranDT_dt.Rows(i)("doc_num_ar") & ""

                    Dim myrow_det_cv As DataRow
                    myrow_det_cv = myDataSetTranDetCV.Tables(0).NewRow

                    myrow_det_cv("idtran") = IDTran

                    ' Only lines tied to a loan (principal, interest or service lines, or a payoff
                    ' of an older loan) carry idloan and doc_num_loan into the voucher.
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
                    ' Each detail is saved on its own so that GetLastID, called next, returns the
                    ' id of that detail row for the link tables.
                    myAdapterTranDetCV.Update(myDataSetTranDetCV.Tables(0))

                    strid = GetLastID()

                    ' A returned id of 0 is taken to mean the insert gave no id, and then no link
                    ' rows are written.
                    If strid <> 0 Then

                        If idloan <> "" Then
                            ' The link rows tie the voucher detail to the loan or to the
                            ' account-register entry it settles.
                            TrandetLoanAdd(strid, idloan)
                        End If
                        If idaccount_register <> "" Then
                            TrandetAccountAdd(strid, idaccount_register)
                        End If

                    End If

                Next

                myBindingSourceTranDet.EndEdit()
                ' The Net Proceeds table is saved again, which writes any edits still pending
                ' there.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Storing IDTran on the loan row makes the voucher stay with the loan after a
                ' reload.
                myDataSetLoan.Tables(0).Rows(0)("idtran") = IDTran
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))


            End If

            TranDT_dt = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Unchanged means the header's Update succeeded and its changes were accepted. The
            ' saved voucher, its details and links are then removed, and the loan is unlinked so
            ' the button can make a new one.
            If myrow.RowState = DataRowState.Unchanged Then
                ' The header was already saved; its saved detail rows and their links go with it.
                DeleteUnfinishedVoucher(myrow("iddoc_num").ToString)
                myDataSetLoan.Tables(0).Rows(0)("idtran") = System.DBNull.Value
                IDTran = 0
                CV_iddoc_num = ""
                TextBoxCVDocNum.Text = ""
            End If
            ' Any state other than Detached means the header is still in the local table, so it is
            ' removed there too and a retry starts from a table without it.
            If myrow.RowState <> DataRowState.Detached Then myDataSetTran.Tables(0).Rows.Remove(myrow)
        Finally
            ' The wait cursor that the button handler set is restored here on every path,
            ' including the early Exit Subs.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ' ComputeNetProceed: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.NetProceeds.vb)
    ''' <summary>
    ''' Builds the restructure lines for the loaded loan: one principal debit line, then one line
    ''' per open charge of the loan's charge type. Non-admin users need AddRight, posted loans are
    ''' left alone, and nothing happens unless Loan_ID is above zero.
    ''' </summary>
    Private Sub ComputeNetProceed()
        ' The table, adapter and command are disposed in the Finally block whichever way the
        ' routine ends.
        Dim mydatatable As New DataTable
        Dim myadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub

            If Loan_ID > 0 Then
                ' Computed once: the lines of this loan (idloan_previous = Loan_ID) are already there.
                If myDataSetTranDet.Tables(0).Select("idloan_previous=" & Loan_ID).Length > 0 Then Exit Sub
                Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the database work starts.
                Application.DoEvents()

                Dim principal_amount As Double = 0
                ' The principal is the loan amount, plus the add-on interest for straight add-on
                ' loans; for example, 10,000.00 with 600.00 add-on interest gives 12,000.00? No:
                ' it gives 10,600.00 debited to the loan's account.
                principal_amount = ComputePrincipalAmount()

                Dim myrow As DataRow
                myrow = myDataSetTranDet.Tables(0).NewRow()

                'debit principal RESTRUCTURE
                myrow = myDataSetTranDet.Tables(0).NewRow()
                ' The principal line is tied to this loan through both idloan and idloan_previous,
                ' and the guard above tests idloan_previous to see that lines were computed.
                myrow("idloan") = Loan_ID
                myrow("idloan_previous") = Loan_ID
                myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")
                myrow("doc_num_ar") = Nothing
                myrow("idgl4") = myDataSetLoan.Tables(0).Rows(0).Item("idgl4")
                myrow("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                myrow("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                myrow("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                myrow("gl4_code") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_code")
                myrow("gl4_name") = myDataSetLoan.Tables(0).Rows(0).Item("gl4_name")
                ' Both pairs are filled, so the principal shows on the Net Proceeds side and is
                ' also copied into the voucher.
                myrow("debit") = principal_amount
                myrow("debit2") = principal_amount
                myrow("credit") = 0
                myrow("credit2") = 0

                ' The principal line is only added to the table here; it reaches the database with
                ' the first charge line's Update or with the final Update.
                myDataSetTranDet.Tables(0).Rows.Add(myrow)

                Dim gl_info As New ModuleStructures.GL_INFO
                gl_info = GetGLCodeName(myDataSetLoan.Tables(0).Rows(0).Item("idgl4"))
                ' The loan GL's interest and service codes are captured now, before gl_info is
                ' reused for each charge, and each charge's idgl4 is compared with them below.
                Dim interest_code As String = gl_info.interest_code, service_code As String = gl_info.service_code
                'END debit principal RESTRUCTURE


                Dim idloan_charges_type As String = CStr(myDataSetLoan.Tables(0).Rows(0).Item("idloan_charges_type"))
                With mycommand
                    .Connection = myConn
                    ' Only open charges of the loan's charge type are loaded (closed='0'), and the
                    ' GL name is joined in for display.
                    .CommandText = "SELECT lc.idgl4, lc.percentage, lc.percent, lc.amount, lc.debit, lc.interest_rate, lc.net_proceed, lc.days_divisor, g.gl4_name " +
                        "FROM loan_charges lc LEFT JOIN gl4 g ON lc.idgl4=g.idgl4 " +
                        "WHERE lc.idloan_charges_type=@idloan_charges_type AND lc.closed='0' "
                    .Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
                End With

                mydatatable.Clear()
                myadapter.SelectCommand = mycommand
                myadapter.Fill(mydatatable)

                With mydatatable
                    If .Rows.Count > 0 Then

                        'get computation parameters
                        Dim terms As Decimal = 0
                        Dim loan_amount As Double = 0
                        ' Terms and loan amount are read from the saved loan row, not from the
                        ' text boxes, so unsaved edits on the form are not used.
                        terms = CDec(myDataSetLoan.Tables(0).Rows(0).Item("terms"))
                        loan_amount = CDbl(myDataSetLoan.Tables(0).Rows(0).Item("loan_amount"))

                        'loop through all loan charge types
                        Dim j As Integer
                        ' Each open charge gives one line on the Net Proceeds tab.
                        For j = 0 To .Rows.Count - 1
                            Dim tran_amount As Double = 0
                            Dim percent_value As Decimal = 0
                            Dim debit As Boolean = False
                            Dim idgl_temp As String = "", interest_rate As Boolean = False, net_proceed As Boolean = False
                            Dim gl4_name As String = ""

                            'get charge info
                            debit = CBool(.Rows(j).Item("debit"))
                            idgl_temp = CStr(.Rows(j).Item("idgl4"))
                            gl4_name = .Rows(j).Item("gl4_name") & ""
                            ' The percent is stored as a whole percentage: 2.5 becomes 0.025,
                            ' rounded to four decimals.
                            percent_value = Math.Round(CDec(.Rows(j).Item("percent")) / 100, 4)
                            ' This first amount is a default; the branches below recompute it, and
                            ' it stays as it is only when terms_type matches none of DAY, MONTH or
                            ' YEAR.
                            If CBool(.Rows(j).Item("percentage")) = True Then
                                tran_amount = Math.Round(loan_amount * percent_value, 2)
                            Else
                                tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                            End If

                            'compute charge
                            gl_info = GetGLCodeName(idgl_temp)
                            If IsDBNull(.Rows(j).Item("interest_rate")) = False Then interest_rate = CBool(.Rows(j).Item("interest_rate"))
                            If IsDBNull(.Rows(j).Item("net_proceed")) = False Then net_proceed = CBool(.Rows(j).Item("net_proceed"))

                            'init days_divisor 
                            days_divisor = 0
                            If IsDBNull(.Rows(j).Item("days_divisor")) = False Then days_divisor = CInt(.Rows(j).Item("days_divisor"))

                            'check debit and account
                            If gl_info.debit = True Then

                                'debit
                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow("idloan") = Loan_ID
                                myrow("doc_num_ar") = Nothing

                                'RESTRUCTURE
                                myrow("idgl4") = .Rows(j).Item("idgl4")
                                myrow("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                myrow("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                myrow("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                myrow("gl4_code") = gl_info.gl4_code
                                myrow("gl4_name") = gl_info.gl4_name

                                'RESTRUCTURE
                                If interest_code <> "" Or service_code <> "" Then
                                    If idgl_temp = interest_code Or idgl_temp = service_code Then
                                        myrow("idloan_previous") = Loan_ID
                                        myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        ' Percentage charges are scaled by the term: DAY
                                        ' terms/360, MONTH terms/12, YEAR the plain term. For
                                        ' example, 10,000.00 at 3% over 6 months gives 10,000 x
                                        ' 0.03 x 0.5 = 150.00.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 360), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    Else
                                        ' Other charges in this branch are scaled by term the same
                                        ' way but are not tied back to the loan.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 360), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    End If
                                Else
                                    ' When the loan GL has neither code, only charges flagged
                                    ' interest_rate get term factoring.
                                    If interest_rate = True Then
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    ' Here the day basis is the charge's own
                                                    ' days_divisor; a charge with none uses 360.
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / If(days_divisor > 0, days_divisor, 360)), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    Else
                                        ' Charges without the interest_rate flag take a percentage
                                        ' of the loan or their flat amount, without term factoring.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            tran_amount = Math.Round(loan_amount * percent_value, 2)
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If
                                    End If
                                End If
                                'END RESTRUCTURE

                                If CBool(.Rows(j).Item("debit")) = True Then
                                    If net_proceed = False Then
                                        myrow("debit") = 0
                                        myrow("credit") = 0
                                        myrow("debit2") = tran_amount
                                        myrow("credit2") = 0
                                    Else
                                        myrow("debit") = tran_amount
                                        myrow("credit") = 0
                                        myrow("debit2") = tran_amount
                                        myrow("credit2") = 0
                                    End If
                                Else
                                    If net_proceed = False Then
                                        myrow("debit") = 0
                                        myrow("credit") = 0
                                        myrow("debit2") = 0
                                        myrow("credit2") = tran_amount
                                    Else
                                        myrow("debit") = 0
                                        myrow("credit") = tran_amount
                                        myrow("debit2") = 0
                                        myrow("credit2") = tran_amount
                                    End If
                                End If

                                ' Each line is saved as soon as it is built, so lines already
                                ' written stay in the database if a later charge fails.
                                myDataSetTranDet.Tables(0).Rows.Add(myrow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                                'credit
                            Else
                                'display account_register only
                                Dim account_register As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                ' The register is only looked up for account-type GLs. Otherwise
                                ' the empty structure is kept and its doc_num is Nothing, so the
                                ' register branch is skipped.
                                If gl_info.account = True Then account_register = Get_AccountRegister(myDataSetLoan.Tables(0).Rows(0).Item("idclient"), .Rows(j).Item("idgl4"))

                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow = myDataSetTranDet.Tables(0).NewRow()
                                myrow("idloan") = Loan_ID

                                ' A String compared with <> Nothing is true only when it is
                                ' neither Nothing nor empty, so only a found register entry links
                                ' the line to it.
                                If account_register.doc_num <> Nothing Then
                                    myrow("idaccount_register") = account_register.idaccount_register
                                    myrow("doc_num_ar") = account_register.doc_num

                                ElseIf interest_code <> "" Or service_code <> "" Then
                                    ' Interest-code charges in the credit branch use the same term
                                    ' factoring as the debit branch and are tied back to this
                                    ' loan.
                                    If idgl_temp = interest_code Then
                                        myrow("idloan_previous") = Loan_ID
                                        myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 360), 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value * (terms / 12), 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value * terms, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If

                                    ElseIf idgl_temp = service_code Then
                                        myrow("idloan_previous") = Loan_ID
                                        myrow("doc_num_loan") = myDataSetLoan.Tables(0).Rows(0).Item("doc_num")

                                        ' Service-code charges take a flat percentage of the loan
                                        ' in every terms_type case, with no term factor: 10,000.00
                                        ' at 2% gives 200.00 whatever the term.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            Select Case terms_type
                                                Case "DAY"
                                                    tran_amount = Math.Round(loan_amount * percent_value, 2)
                                                Case "MONTH"
                                                    tran_amount = Math.Round(loan_amount * percent_value, 2)
                                                Case "YEAR"
                                                    tran_amount = Math.Round(loan_amount * percent_value, 2)
                                            End Select
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If

                                    Else

                                        ' Charges that match neither code take a percentage of the
                                        ' loan or their flat amount, without term factoring.
                                        If CBool(.Rows(j).Item("percentage")) = True Then
                                            tran_amount = Math.Round(loan_amount * percent_value, 2)
                                        Else
                                            tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                        End If

                                    End If

                                Else

                                    If CBool(.Rows(j).Item("percentage")) = True Then
                                        tran_amount = Math.Round(loan_amount * percent_value, 2)
                                    Else
                                        tran_amount = Math.Round(CDbl(.Rows(j).Item("amount")), 2)
                                    End If

                                End If

                                myrow("idgl4") = .Rows(j).Item("idgl4")
                                myrow("idclient") = myDataSetLoan.Tables(0).Rows(0).Item("idclient")
                                myrow("client_code") = myDataSetLoan.Tables(0).Rows(0).Item("client_code")
                                myrow("account_name") = myDataSetLoan.Tables(0).Rows(0).Item("account_name")
                                myrow("gl4_code") = gl_info.gl4_code
                                myrow("gl4_name") = gl_info.gl4_name

                                ' In this branch both column pairs are filled whatever net_proceed
                                ' says, so the line shows on Net Proceeds and also goes into the
                                ' voucher.
                                If CBool(.Rows(j).Item("debit")) = True Then
                                    myrow("debit") = tran_amount
                                    myrow("credit") = 0
                                    myrow("debit2") = tran_amount
                                    myrow("credit2") = 0
                                Else
                                    myrow("debit") = 0
                                    myrow("credit") = tran_amount
                                    myrow("debit2") = 0
                                    myrow("credit2") = tran_amount
                                End If

                                myDataSetTranDet.Tables(0).Rows.Add(myrow)
                                myBindingSourceTranDet.EndEdit()
                                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            End If

                        Next

                    End If

                End With

                myBindingSourceTranDet.EndEdit()
                ' This final save also writes the principal line when no charge was saved after
                ' it, for example when the charge query returns no rows.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()

                'refresh net proceed and loan tab
                RefreshTotals()
                ' RefreshLoan reloads the loan tab so it reflects the new lines.
                RefreshLoan()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
            ' The wait cursor is restored even when the routine leaves early or fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    ' CalculateAmort_Straight: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.StraightAmortization.vb)
    ''' <summary>
    ''' Rebuilds this loan's schedule from the form values. It deletes the old rows, writes row 0
    ''' with the opening balance on the grant date, then writes instalments 1 to N and updates the
    ''' loan record. The last instalment takes the rounding remainder so the balance ends at zero.
    ''' </summary>
    Private Sub CalculateAmort_Straight()
        Dim mySQL As New MySqlCommand
        Dim amount As Double = 0
        Dim payday As Integer = 0
        Dim pay_interest As String
        Dim pay_principal As String
        Dim servfee As Double
        Dim interest As Double
        Dim principal As Double
        Dim PymtDt As Date
        Dim DteGrnt As Date
        Dim days_actual As String
        Dim amount_due As Double
        Dim normal_days As Boolean
        Dim end_normal_days_half As String
        Dim longer As String
        Dim longer_monthly As Boolean
        Dim totalloanamount As Double
        Dim balance As Double
        Dim interestrate As Double
        Dim servicefeerate As Double
        Dim loanamount As Double
        Dim terms As Double
        Dim numberpayment As Double
        Dim withservicefee_amortize As Boolean
        Dim MaturityDate As Date
        Dim total_interest As Double
        Dim total_service_fee As Double
        Dim interest_Fixing As Double
        Dim principal_Fixing As Double
        Dim service_fee_Fixing As Double
        Dim payment_Fixing As Double
        Dim amort_principal As Double
        Dim amort_interest As Double
        Dim amort_service_fee As Double
        Dim x As Integer

        Try
            Cursor = Cursors.WaitCursor
            ' Row 0 is dated on the grant date, and payday, the day of the first payment, is put
            ' back on each monthly date.
            DteGrnt = DateTimePickerDateGranted.Value
            PymtDt = DateTimePickerFirstPayment.Value
            payday = PymtDt.Day
            ' myConn is used as it is, so it must already be open; every statement below runs on
            ' it between START TRANSACTION and COMMIT.
            mySQL.Connection = myConn
            ' The removal and the new rows are one transaction; a failure below rolls it back.
            mySQL.CommandText = "START TRANSACTION"
            mySQL.ExecuteNonQuery()
            mySQL.CommandText = "DELETE FROM amort WHERE idloan=@idloan " & _
                                "AND idproject=@idproject"
            mySQL.Parameters.Clear()
            mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
            mySQL.Parameters.AddWithValue("@idproject", ProjectID)
            mySQL.ExecuteNonQuery()
            ' Assigning text to a Double converts it implicitly, so non-numeric input throws here
            ' and the Catch rolls back the delete.
            balance = TextBoxLoanAmount.Text
            totalloanamount = 0
            total_interest = 0
            interest_Fixing = 0
            interestrate = Math.Round(TextBoxInterestRate.Text / 100, 4)
            principal_Fixing = 0
            pay_interest = ""
            pay_principal = ""
            servicefeerate = TextBoxServiceFeeRate.Text / 100
            service_fee_Fixing = 0
            total_service_fee = 0
            loanamount = CDbl(TextBoxLoanAmount.Text)
            terms = CDbl(TextBoxTerms.Text)
            numberpayment = CDbl(TextBoxNumberPayment.Text)
            withservicefee_amortize = CheckBoxServiceFeeAmortize.Checked
            interest = 0
            principal = 0
            servfee = 0
            amount_due = 0
            ' addon and deducted are stored as "1"/"0" strings on the loan: add-on spreads the
            ' interest over the rows, deducted takes it out up front.
            If RadioButtonAddOn1.Checked Then
                pay_interest = "1"
                pay_principal = "0"
            Else
                pay_interest = "0"
                pay_principal = "1"
            End If
            ' The regular principal is rounded per row, and the last row takes up the difference:
            ' 10,000.00 over 3 gives 3,333.33 a row.
            principal_Fixing = Math.Round(loanamount / numberpayment, 2)
            total_interest = Compute_TotalInterest()
            ' Add-on interest is split evenly over the rows and added to the total. Deducted loans
            ' carry no interest in the schedule, so interest_Fixing is set to zero for them.
            interest_Fixing = Math.Round(total_interest / numberpayment, 2)
            totalloanamount = loanamount
            If RadioButtonAddOn1.Checked Then
                totalloanamount = loanamount + total_interest
            Else
                interest_Fixing = 0
            End If
            ' An amortized fee is spread per row and added to the total; for example, 12,000.00 at
            ' 10% over 12 rows is 100.00 a row on a 1,200.00 fee.
            If CheckBoxServiceFeeAmortize.Checked Then
                service_fee_Fixing = Math.Round((loanamount * servicefeerate) / numberpayment, 2)
                total_service_fee = Math.Round((loanamount * servicefeerate), 2)
                totalloanamount += total_service_fee
            Else
                service_fee_Fixing = 0
            End If
            ' The balance starts at the total owed (principal, plus add-on interest and any
            ' amortized fee), and each row subtracts its whole payment.
            balance = totalloanamount
            'amortization start
            payment_Fixing = Math.Round(principal_Fixing + interest_Fixing + service_fee_Fixing, 2)
            ' The regular row values are kept before the last row adjusts principal_Fixing, so the
            ' loan record and text boxes show the regular instalment.
            amort_principal = principal_Fixing
            amort_interest = interest_Fixing
            amort_service_fee = service_fee_Fixing
            ' Row 0 holds only the opening balance on the grant date, and the check and payment
            ' rows start from row 1.
            mySQL.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) " _
                                & "values(@idproject" _
                                & ",@idloan" _
                                & ",'0'" _
                                & ",@date_payment" _
                                & ",'0'" _
                                & ",'0'" _
                                & ",'0'" _
                                & ",@balance)"
            mySQL.Parameters.Clear()
            mySQL.Parameters.AddWithValue("@idproject", ProjectID)
            mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
            mySQL.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            mySQL.Parameters.AddWithValue("@balance", totalloanamount)
            mySQL.ExecuteNonQuery()
            normal_days = False
            ' Semi-monthly dates alternate between the 15th and the month end, and a first-payment
            ' day of 15 or less starts that alternation with the month-end date.
            If payday <= 15 Then normal_days = True
            end_normal_days_half = "15"
            longer = "31"
            ' longer_monthly is cleared at the end of row 1, before any date step reads it, so
            ' from row 2 onward every step to the 15th moves into the next month.
            longer_monthly = True

            ' Row 1 takes the first-payment date unchanged in every mode; rows 2 and later step
            ' from the previous row's date.
            For x = 1 To numberpayment
                ' On the last row the date is stepped as usual, and then the principal is set so
                ' the balance comes out at exactly zero.
                If x = numberpayment Then
                    ' With a single payment there is no step, and the first-payment date is the
                    ' maturity date.
                    If numberpayment > 1 Then
                        Select Case ComboBoxModePayment.Text
                            Case ("DAILY")
                                PymtDt = PymtDt.AddDays(1)
                            Case ("MONTHLY")
                                PymtDt = PymtDt.AddMonths(1)
                                ' The date string is built month-day-year and read month first
                                ' whatever the regional format. Reapplying the original payday
                                ' stops a short month from dragging later dates earlier.
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                                ' A payday that doesn't exist in the target month moves to that
                                ' month's last day: payday 31 in April becomes 04-01, plus one
                                ' month, minus one day, which is 30 April.
                                If Not IsDateMdy(days_actual) Then
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01-" & Year(PymtDt).ToString
                                    Dim tmp As Date = ToDateMdy(days_actual)
                                    tmp = tmp.AddMonths(1)
                                    tmp = tmp.AddDays(-1)
                                    PymtDt = tmp
                                Else
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                                    PymtDt = ToDateMdy(days_actual)
                                End If
                            Case ("WEEKLY")
                                PymtDt = PymtDt.AddDays(7)
                            Case ("SEMI-MONTHLY")
                                ' Trace for a first payment of 10 January: row 2 is 31 January,
                                ' row 3 is 15 February and row 4 is the end of February. Starting
                                ' on 20 January gives 15 February, then the end of February.
                                If normal_days Then
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & end_normal_days_half & "-" & Year(PymtDt).ToString
                                    Dim tmp As Date = ToDateMdy(days_actual)
                                    If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                    PymtDt = tmp
                                Else
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                    If Not IsDateMdy(days_actual) Then
                                        Dim tmp As Date = ToDateMdy(Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01-" & Year(PymtDt).ToString)
                                        If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                        tmp = tmp.AddDays(-1)
                                        PymtDt = tmp
                                    Else
                                        days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                        Dim tmp As Date = ToDateMdy(days_actual)
                                        PymtDt = tmp
                                    End If
                                End If
                            Case ("QUARTERLY")
                                PymtDt = PymtDt.AddMonths(3)
                            Case ("SEMI-ANNUAL")
                                PymtDt = PymtDt.AddMonths(6)
                            Case ("ANNUAL")
                                PymtDt = PymtDt.AddMonths(12)
                            Case ("LUMPSUM")
                                ' LUMPSUM steps by the term counted in days.
                                PymtDt = PymtDt.AddDays(terms)
                        End Select
                    End If
                    ' Last-row principal = balance - interest - fee. Example: 10,000.00 over 3
                    ' leaves 3,333.34 after two rows of 3,333.33, so the last principal is
                    ' 3,333.34 and the balance ends at 0.00.
                    If withservicefee_amortize Then
                        principal_Fixing = Math.Round(principal_Fixing - (principal_Fixing + interest_Fixing + service_fee_Fixing - balance), 2)
                        balance = Math.Round((balance - principal_Fixing - interest_Fixing - service_fee_Fixing), 2)
                        amount = Math.Round(principal_Fixing + interest_Fixing + service_fee_Fixing, 2)
                    Else
                        principal_Fixing = Math.Round(principal_Fixing - (principal_Fixing + interest_Fixing - balance), 2)
                        balance = Math.Round((balance - principal_Fixing - interest_Fixing), 2)
                        amount = Math.Round(principal_Fixing + interest_Fixing, 2)
                    End If

                    mySQL.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) " _
                                        & "values(@idproject" _
                                        & ",@idloan" _
                                        & ",@pay_order" _
                                        & ",@date_payment" _
                                        & ",@amount" _
                                        & ",@service" _
                                        & ",@interest" _
                                        & ",@principal" _
                                        & ",@balance)"
                    mySQL.Parameters.Clear()
                    mySQL.Parameters.AddWithValue("@idproject", ProjectID)
                    mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQL.Parameters.AddWithValue("@pay_order", x)
                    mySQL.Parameters.AddWithValue("@date_payment", Format(PymtDt, "yyyy-MM-dd"))
                    mySQL.Parameters.AddWithValue("@amount", amount)
                    mySQL.Parameters.AddWithValue("@service", service_fee_Fixing)
                    mySQL.Parameters.AddWithValue("@interest", interest_Fixing)
                    mySQL.Parameters.AddWithValue("@principal", principal_Fixing)
                    mySQL.Parameters.AddWithValue("@balance", balance)
                    mySQL.ExecuteNonQuery()
                    ' The loan record is updated only inside this last-row branch, once the
                    ' maturity date is known.
                    MaturityDate = PymtDt
                    mySQL.CommandText = "UPDATE loan l SET " _
                                        & "l.total_loan_amount=@total_loan_amount," _
                                        & " l.amortization=@amortization," _
                                        & " l.principal=@principal," _
                                        & " l.interest=@interest," _
                                        & " l.service_fee=@service_fee," _
                                        & " l.maturity=@maturity," _
                                        & " l.addon=@addon," _
                                        & " l.deducted=@deducted WHERE l.idloan= @idloan"
                    mySQL.Parameters.Clear()
                    mySQL.Parameters.AddWithValue("@total_loan_amount", totalloanamount)
                    mySQL.Parameters.AddWithValue("@amortization", payment_Fixing)
                    mySQL.Parameters.AddWithValue("@principal", amort_principal)
                    mySQL.Parameters.AddWithValue("@interest", amort_interest)
                    mySQL.Parameters.AddWithValue("@service_fee", amort_service_fee)
                    mySQL.Parameters.AddWithValue("@maturity", Format(MaturityDate, "yyyy-MM-dd"))
                    mySQL.Parameters.AddWithValue("@addon", pay_interest)
                    mySQL.Parameters.AddWithValue("@deducted", pay_principal)
                    mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
                    mySQL.ExecuteNonQuery()
                    ' Setting the form's DialogResult closes it when it was shown with ShowDialog.
                    DialogResult = DialogResult.OK
                    ' Exit For skips the general insert below, so the last row is written only
                    ' once.
                    Exit For
                ElseIf x > 1 Then
                    Select Case ComboBoxModePayment.Text
                        Case ("DAILY")
                            PymtDt = PymtDt.AddDays(1)
                        Case ("MONTHLY")
                            PymtDt = PymtDt.AddMonths(1)
                            days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                            If Not IsDateMdy(days_actual) Then
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01-" & Year(PymtDt).ToString
                                Dim tmp As Date = ToDateMdy(days_actual)
                                tmp = tmp.AddMonths(1)
                                tmp = tmp.AddDays(-1)
                                PymtDt = tmp
                            Else
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & payday & "-" & Year(PymtDt).ToString
                                PymtDt = ToDateMdy(days_actual)
                            End If
                        Case ("WEEKLY")
                            PymtDt = PymtDt.AddDays(7)
                        Case ("SEMI-MONTHLY")
                            If normal_days Then
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & end_normal_days_half & "-" & Year(PymtDt).ToString
                                Dim tmp As Date = ToDateMdy(days_actual)
                                If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                PymtDt = tmp
                            Else
                                days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                If Not IsDateMdy(days_actual) Then
                                    Dim tmp As Date = ToDateMdy(Strings.Right("00" & Month(PymtDt).ToString, 2) & "-01" & "-" & Year(PymtDt).ToString)
                                    If Not longer_monthly Then tmp = tmp.AddMonths(1)
                                    tmp = tmp.AddDays(-1)
                                    PymtDt = tmp
                                Else
                                    days_actual = Strings.Right("00" & Month(PymtDt).ToString, 2) & "-" & longer & "-" & Year(PymtDt).ToString
                                    Dim tmp As Date = ToDateMdy(days_actual)
                                    PymtDt = tmp
                                End If
                            End If
                        Case ("QUARTERLY")
                            PymtDt = PymtDt.AddMonths(3)
                        Case ("SEMI-ANNUAL")
                            PymtDt = PymtDt.AddMonths(6)
                        Case ("ANNUAL")
                            PymtDt = PymtDt.AddMonths(12)
                        Case ("LUMPSUM")
                            PymtDt = PymtDt.AddDays(terms)
                    End Select
                End If
                ' Regular rows pay the fixed amounts, and the balance falls by the whole payment,
                ' interest and fee included.
                amount = Math.Round(principal_Fixing + interest_Fixing + service_fee_Fixing, 2)
                balance = Math.Round(balance - principal_Fixing - interest_Fixing - service_fee_Fixing, 2)
                mySQL.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) " _
                                    & "values(@idproject" _
                                    & ",@idloan" _
                                    & ",@pay_order" _
                                    & ",@date_payment" _
                                    & ",@amount" _
                                    & ",@service" _
                                    & ",@interest" _
                                    & ",@principal" _
                                    & ",@balance)"
                mySQL.Parameters.Clear()
                mySQL.Parameters.AddWithValue("@idproject", ProjectID)
                mySQL.Parameters.AddWithValue("@idloan", Loan_ID)
                mySQL.Parameters.AddWithValue("@pay_order", x)
                mySQL.Parameters.AddWithValue("@date_payment", Format(PymtDt, "yyyy-MM-dd"))
                mySQL.Parameters.AddWithValue("@amount", amount)
                mySQL.Parameters.AddWithValue("@service", service_fee_Fixing)
                mySQL.Parameters.AddWithValue("@interest", interest_Fixing)
                mySQL.Parameters.AddWithValue("@principal", principal_Fixing)
                mySQL.Parameters.AddWithValue("@balance", balance)
                mySQL.ExecuteNonQuery()
                ' Flipping normal_days every row makes semi-monthly dates alternate between the
                ' 15th and the month end.
                If normal_days Then
                    normal_days = False
                Else
                    normal_days = True
                End If
                If longer_monthly Then
                    longer_monthly = False
                End If
            Next
            mySQL.CommandText = "COMMIT"
            mySQL.ExecuteNonQuery()
            ' The grid is reloaded only after COMMIT, so it shows the rows that were stored.
            FillData_Amortization()

            TextBoxAmortization.Text = FormatNumber(payment_Fixing, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxPrincipal.Text = FormatNumber(amort_principal, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxInterest.Text = FormatNumber(amort_interest, 2, TriState.True, TriState.True, TriState.UseDefault)
            TextBoxServiceFee.Text = FormatNumber(amort_service_fee, 2, TriState.True, TriState.True, TriState.UseDefault)
            ' The text boxes show the regular instalment and the total owed, not the adjusted last
            ' row.
            TextBoxTotalLoanAmount.Text = FormatNumber(totalloanamount, 2, TriState.True, TriState.True, TriState.UseDefault)

            ' PymtDt now holds the last row's date, which is also the stored maturity.
            DateTimePickerMaturityDate.Value = PymtDt
            MsgBox("Amortization created successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)

        Catch ex As Exception
            ' Errors from converting non-numeric text boxes also land here. Statements already
            ' executed before the failure are rolled back.
            Try
                ' The rollback is wrapped in its own Try so that a failing rollback does not hide
                ' the original error message.
                mySQL.CommandText = "ROLLBACK"
                mySQL.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)

        Finally
            mySQL.Dispose()
            Cursor = Cursors.Default
        End Try
    End Sub

    ' CalculateAmort_Declining: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.DecliningAmortization.vb)
    ''' <summary>
    ''' Rebuilds the whole schedule for this loan and project: deletes the old amort rows, writes an
    ''' opening row 0 and one row per payment, then updates the loan's totals and maturity date.
    ''' Every input is read from the form's controls.
    ''' </summary>
    Private Sub CalculateAmort_Declining()
        Dim command As MySqlCommand = New MySqlCommand()
        Dim psql As String
        Dim dategranted, datepayment, maturitydate As Date
        Dim addon As String = ""
        Dim deducted As String = ""
        Dim modepayment As String
        Dim term As Double = 0
        Dim servicefeeAmortize As Boolean
        Dim dd As Integer = 0

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Input	    Description	    
            ' _______________________________________________________
            ' Loan Amount   Loan Amount based on Preferred Amount.
            ' Int. Rate     Interest Rate.
            ' Term          Period in Months.
            ' Int Type      Interest Rate Type: YEAR, MONTH, DAY
            ' Term Type     Period Type:        YEAR, MONTH, DAY
            ' _______________________________________________________
            ' Output        Description
            ' _______________________________________________________
            ' Loan Amount   Total Loan Amount.
            ' Amortization  Total Amortization.
            ' Principal     Principal per Payment.
            ' Interest      Interest per Payment.
            ' Balance       Balance

            dategranted = DateTimePickerDateGranted.Value
            datepayment = DateTimePickerFirstPayment.Value

            ' dd, the day of the first payment, is put back on each monthly date.
            dd = datepayment.Day

            ' Remove all amortization
            command.Connection = Module1.myConn
            ' Module1.myConn must already be open; it is neither opened nor closed here. The old
            ' schedule is deleted inside a transaction, so a non-numeric entry below ends in the
            ' Catch, which rolls the delete back.
            command.CommandText = "START TRANSACTION"
            command.ExecuteNonQuery()
            command.CommandText = "DELETE FROM amort WHERE idloan=@idloan AND idproject=@idproject"
            command.Parameters.Clear()
            ' Unlike the straight routine, the loan id is sent as a string here.
            command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.ExecuteNonQuery()

            Dim Pay_Order As Integer = 0

            ' Loan Amount
            Dim LoanAmount As Double = TextBoxLoanAmount.Text ' MYSQL: In decimals (0.00), ".00"

            Dim _Total_Service_Fee As Double = 0 ' Total Service Fee 
            Dim _Total_Interest As Double = 0 ' Total Interest

            Dim Total_Loan_Amt As Double = 0
            Dim Total_Amortization As Double = 0
            Dim Total_SF_Amort As Double = 0

            Dim Interest_Rate As Double = 0
            Interest_Rate = TextBoxInterestRate.Text / 100 ' Value 0 to 100%

            ' A yearly rate becomes a monthly rate for monthly terms (12% gives 0.01 a row).
            ' Yearly or daily terms keep the rate as entered, and so does any interest type other
            ' than "YEAR".
            If interest_type = "YEAR" Then
                ' Get month
                Select Case terms_type
                    Case "YEAR"
                    Case "MONTH"
                        Interest_Rate = Interest_Rate / 12
                    Case "DAY"
                End Select
            End If

            Dim Principal As Double = 0
            Dim Interest As Double = 0

            ' Service Fee Rate, value 0 to 100%
            Dim Service_Fee_Rate As Double = TextBoxServiceFeeRate.Text / 100

            Dim dbl_LoanAmount As Double = 0 ' Stored value
            Dim term_number As Double = 0 ' Total Number of Payments

            Dim Payment As Double = 0 ' MYSQL: Store in decimals (0.00), ".00"

            dbl_LoanAmount = TextBoxLoanAmount.Text
            term = TextBoxTerms.Text
            term_number = TextBoxNumberPayment.Text

            servicefeeAmortize = CheckBoxServiceFeeAmortize.Checked

            Dim computed_end_date As Date = Nothing

            ' AMORTIZATION CALCULATION

            If RadioButtonAddOn1.Checked = True Then
                addon = "1" ' Post to table
                deducted = "0"
            Else
                addon = "0" ' Post to table
                deducted = "1"
            End If

            ' Initial setup for Principal
            Principal = Math.Round((dbl_LoanAmount / term_number), 2)
            ' Initial setup for Interest
            _Total_Interest = Compute_TotalInterest()
            Interest = Math.Round((_Total_Interest / term_number), 2)
            ' Initial setup for Loan Amount
            Total_Loan_Amt = dbl_LoanAmount ' Initialize Loan Amount
            ' Principal per row comes from the loan amount alone, and add-on interest stays out of
            ' the balance: every row pays interest on the balance, so the add-on total in it would
            ' be paid again in the last row's principal. An amortized service fee raises the
            ' balance and each row takes its fee share off it with the principal. Example:
            ' 12,000.00 over 12 payments with a 10% amortized fee starts at 13,200.00 and takes
            ' 1,000.00 principal and 100.00 fee a row.
            If RadioButtonAddOn1.Checked = False Then
                ' if Unchecked, Reset to Zero, because Deducted as one lump sum when loan granted.
                Interest = 0.0
            End If

            If CheckBoxServiceFeeAmortize.Checked = True Then
                ' Declining with Amortization, service fee divided by the number of payments
                ' P840.00 = P12,500 * 10% / 146 Repayment
                _Total_Service_Fee = Math.Round(((dbl_LoanAmount * Service_Fee_Rate) / term_number), 2)

                ' P1,560.00 = P15,600.00 * 10%
                Total_SF_Amort = Math.Round((dbl_LoanAmount * Service_Fee_Rate), 2)

                ' The balance starts with the whole amortized fee, and each row takes its fee
                ' share off it.
                Total_Loan_Amt = Total_Loan_Amt + Total_SF_Amort
            Else
                ' Reset if Un-Checked
                ' No divide service fee by months
                _Total_Service_Fee = 0
                Total_SF_Amort = 0
            End If

            ' Taken before the loop starts reducing Total_Loan_Amt. This opening total, including
            ' the amortized fee, is what is stored as total_loan_amount and shown as the total.
            Total_Amortization = Total_Loan_Amt

            ' Insert Payment Record into Amortization SQL table
            command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, interest, principal, balance) values(@idproject,@idloan,'0',@date_payment,'0','0','0',@balance)"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@idproject", ProjectID)
            command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
            command.Parameters.AddWithValue("@date_payment", Format(DateTimePickerDateGranted.Value, "yyyy-MM-dd"))
            command.Parameters.AddWithValue("@balance", Total_Loan_Amt)
            command.ExecuteNonQuery()

            ' sp15 picks the semi-monthly half: true means the 15th comes next, false means the
            ' month end comes next.
            Dim sp15 As Boolean = False
            ' Validate number days of First Payment Date
            If dd <= 15 Then '1, 2, 3, .... 13, 14, 15
                ' start processing semi-month at 15th of month
                sp15 = True
            End If

            Dim valsp15 As String = "15"
            Dim valsetEnd As String = "31"

            ' firstLoop is true only on row 1, where semi-monthly sets the 15th of the current
            ' month instead of moving to the next one.
            Dim firstLoop As Boolean = True

            ' Row Pay_Order is written once; the last one goes through the block below and leaves
            ' through Exit For.
            For Pay_Order = 1 To term_number

                If Pay_Order = term_number Then

                    ' If Number of months is greater than 1, process maturity date
                    If term_number > 1 Then

                        modepayment = ComboBoxModePayment.Text
                        Select Case modepayment
                            Case "DAILY"
                                datepayment = datepayment.AddDays(1)
                            Case "MONTHLY"
                                datepayment = datepayment.AddMonths(1)
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                                If Not IsDateMdy(psql) Then
                                    computed_end_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString())
                                    computed_end_date = computed_end_date.AddMonths(1)
                                    computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                    datepayment = computed_end_date
                                Else
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                                    datepayment = ToDateMdy(psql)
                                End If
                            Case "WEEKLY"
                                datepayment = datepayment.AddDays(7)
                            ' On the last row, the 15th half moves to the next month without
                            ' testing firstLoop, and the month-end half uses the current month's
                            ' last day.
                            Case "SEMI-MONTHLY"
                                ' 15, then end of month, then next month 15
                                If sp15 = True Then
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsp15 & "-" & Year(datepayment).ToString()
                                    computed_end_date = ToDateMdy(psql)
                                    computed_end_date = computed_end_date.AddMonths(1)
                                    datepayment = computed_end_date
                                Else
                                    ' if sp15 = False
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                    If Not IsDateMdy(psql) Then
                                        ' Check if month is diff to apply to end of each month
                                        computed_end_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString())
                                        computed_end_date = computed_end_date.AddMonths(1)
                                        computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                        datepayment = computed_end_date
                                    Else
                                        psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                        datepayment = ToDateMdy(psql)
                                    End If
                                End If
                            Case "QUARTERLY"
                                datepayment = datepayment.AddMonths(3)
                            Case "SEMI-ANNUAL"
                                datepayment = datepayment.AddMonths(6)
                            Case "ANNUAL"
                                datepayment = datepayment.AddMonths(12)
                            Case "LUMPSUM"
                                datepayment = datepayment.AddDays(term)
                                ' Terms stored in days
                        End Select

                    End If
                    ' For Last Repayment item
                    ' To remove decimal in last row

                    ' The last row's interest is worked out as on the other rows: rounded, and
                    ' halved for semi-monthly.
                    Interest = Math.Round((Total_Loan_Amt * Interest_Rate), 2)
                    ' As on the other rows, list position 2 is treated as semi-monthly.
                    If ComboBoxModePayment.SelectedIndex = 2 Then
                        Interest = Math.Round((Interest / 2), 2)
                    End If
                    If servicefeeAmortize = True Then
                        ' The principal is what remains after this row's fee.
                        Principal = Math.Round((Total_Loan_Amt - _Total_Service_Fee), 2)
                        ' loan amount minus principal and fee that make the loan balance zero.
                        Total_Loan_Amt = Math.Round((Total_Loan_Amt - Principal - _Total_Service_Fee), 2)
                        ' Initialize Amortization, add interest
                        Payment = Math.Round(Principal + Interest + _Total_Service_Fee, 2)
                    Else
                        ' Initial setup for Principal
                        Principal = Math.Round((Principal - (Principal - Total_Loan_Amt)), 2)
                        ' loan amount minus principal that make the loan balance zero.
                        Total_Loan_Amt = Math.Round((Total_Loan_Amt - Principal), 2)
                        Payment = Math.Round(Principal + Interest, 2)
                    End If

                    ' Add this as good loan repayment
                    command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount,service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@idproject", ProjectID)
                    command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    command.Parameters.AddWithValue("@pay_order", Pay_Order)
                    command.Parameters.AddWithValue("@date_payment", Format(datepayment, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@amount", Payment)
                    command.Parameters.AddWithValue("@service", _Total_Service_Fee)
                    command.Parameters.AddWithValue("@interest", Interest)
                    command.Parameters.AddWithValue("@principal", Principal)
                    command.Parameters.AddWithValue("@balance", Total_Loan_Amt)
                    command.ExecuteNonQuery()

                    maturitydate = datepayment

                    ' Update so that application will be able to fetch the past loan's Maturity Date
                    command.CommandText = "UPDATE loan l SET l.total_loan_amount=@total_loan_amount, l.amortization=@amortization, l.principal=@principal, l.interest=@interest, l.service_fee=@service_fee, l.maturity=@maturity, l.addon=@addon, l.deducted=@deducted WHERE l.idloan= @idloan"
                    command.Parameters.Clear()
                    ' total_loan_amount is the opening total, but the amortization, principal and
                    ' interest stored on the loan are the last row's values.
                    command.Parameters.AddWithValue("@total_loan_amount", Total_Amortization)
                    command.Parameters.AddWithValue("@amortization", Payment)
                    command.Parameters.AddWithValue("@principal", Principal)
                    command.Parameters.AddWithValue("@interest", Interest)
                    command.Parameters.AddWithValue("@service_fee", _Total_Service_Fee)
                    command.Parameters.AddWithValue("@maturity", Format(maturitydate, "yyyy-MM-dd"))
                    command.Parameters.AddWithValue("@addon", addon)
                    command.Parameters.AddWithValue("@deducted", deducted)
                    command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                    command.ExecuteNonQuery()

                    ' Setting the form's DialogResult closes it when it was shown with ShowDialog.
                    DialogResult = Windows.Forms.DialogResult.OK

                    Exit For ' End For loop
                End If

                ' Row 1 falls on the first-payment date; semi-monthly moves it to the 15th or the
                ' month end of that month.
                If Pay_Order > 1 OrElse ComboBoxModePayment.Text = "SEMI-MONTHLY" Then
                    modepayment = ComboBoxModePayment.Text
                    Select Case modepayment
                        Case "DAILY"
                            datepayment = datepayment.AddDays(1)
                        Case "MONTHLY"
                            ' firstLoop is already false from row 2 onward, so monthly rows always
                            ' move one month and then put back day dd.
                            If firstLoop = False Then
                                datepayment = datepayment.AddMonths(1)
                            End If
                            ' Equal amounts on every month
                            psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                            If Not IsDateMdy(psql) Then
                                computed_end_date = ToDateMdy(Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString())
                                computed_end_date = computed_end_date.AddMonths(1)
                                computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                datepayment = computed_end_date
                            Else
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & dd & "-" & Year(datepayment).ToString()
                                datepayment = ToDateMdy(psql)
                            End If
                        Case "WEEKLY"
                            datepayment = datepayment.AddDays(7)
                            ' Equal amounts on every 7 days
                        Case "SEMI-MONTHLY"
                            ' First Payment 
                            '  1. Check if before or after 15
                            '   1. Process the first payment
                            '   2. By numbers of days from start date setup two go by 15
                            '   3. until 30/28, then go by Day 15
                            '       1. 15 then, end
                            If sp15 = True Then
                                ' loop 2 months. 1 for now that is 15, and 1 next month 15
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsp15 & "-" & Year(datepayment).ToString()
                                computed_end_date = ToDateMdy(psql)
                                ' Next month 15
                                If firstLoop = False Then
                                    computed_end_date = computed_end_date.AddMonths(1)
                                End If
                                datepayment = computed_end_date
                            Else
                                ' if sp15 = False
                                psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                If Not IsDateMdy(psql) Then
                                    ' Check if month is diff to apply to end of each month
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-01-" & Year(datepayment).ToString()
                                    computed_end_date = ToDateMdy(psql)
                                    computed_end_date = computed_end_date.AddMonths(1)
                                    computed_end_date = computed_end_date.AddDays(-1) ' move to last day of the month.
                                    datepayment = computed_end_date
                                Else
                                    psql = Microsoft.VisualBasic.Right("00" & Month(datepayment).ToString(), 2) & "-" & valsetEnd & "-" & Year(datepayment).ToString()
                                    datepayment = ToDateMdy(psql)
                                End If
                            End If
                        Case "QUARTERLY"
                            datepayment = datepayment.AddMonths(3)
                            ' Equal amounts every 3 months
                        Case "SEMI-ANNUAL"
                            datepayment = datepayment.AddMonths(6)
                            ' Equal amounts every 6 months
                        Case "ANNUAL"
                            datepayment = datepayment.AddMonths(12)
                            ' Equal amounts every 12 months
                        Case "LUMPSUM"
                            datepayment = datepayment.AddDays(term)
                            ' Terms stored in days
                    End Select
                End If

                ' Interest is charged on the balance before this row's principal, and that balance
                ' includes any amortized fee. At 1%, 13,200.00 gives 132.00, and the next balance
                ' of 12,100.00 gives 121.00.
                Interest = Math.Round((Total_Loan_Amt * Interest_Rate), 2)

                ' Semi-monthly is detected here by list position, not by the text the date steps
                ' compare, so reordering the payment-mode items changes which mode gets halved
                ' interest. The fee per row is already shared over the half-month payments.
                If ComboBoxModePayment.SelectedIndex = 2 Then
                    ' Semi-monthly
                    Interest = Math.Round((Interest / 2), 2)
                End If

                Payment = Math.Round((Principal + Interest + _Total_Service_Fee), 2)
                ' Loan Amount after Payment
                Total_Loan_Amt = Math.Round((Total_Loan_Amt - Principal - _Total_Service_Fee), 2)

                ' Insert SQL command to execute add record
                ' MYSQL Table: amort
                command.CommandText = "INSERT INTO amort(idproject, idloan, pay_order, date_payment, amount, service, interest, principal, balance) values(@idproject,@idloan,@pay_order,@date_payment,@amount,@service,@interest,@principal,@balance)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@idproject", ProjectID)
                command.Parameters.AddWithValue("@idloan", CStr(Loan_ID))
                command.Parameters.AddWithValue("@pay_order", Pay_Order)
                command.Parameters.AddWithValue("@date_payment", Format(datepayment, "yyyy-MM-dd"))
                command.Parameters.AddWithValue("@amount", Payment)
                command.Parameters.AddWithValue("@service", _Total_Service_Fee)
                command.Parameters.AddWithValue("@interest", Interest)
                command.Parameters.AddWithValue("@principal", Principal)
                command.Parameters.AddWithValue("@balance", Total_Loan_Amt)
                command.ExecuteNonQuery()

                ' Alternate between the 15th and the end of the month
                If sp15 = True Then
                    sp15 = False
                Else
                    sp15 = True
                End If

                If firstLoop = True Then
                    firstLoop = False
                End If

            Next

            ' The delete and all inserts become permanent together here.
            command.CommandText = "COMMIT"
            command.ExecuteNonQuery()

            ' Refresh
            FillData_Amortization()
            ' Display results based on the amortization computation
            TextBoxAmortization.Text = FormatNumber(Payment, 2, TriState.True, TriState.True)
            TextBoxPrincipal.Text = FormatNumber(Principal, 2, TriState.True, TriState.True)
            TextBoxInterest.Text = FormatNumber(Interest, 2, TriState.True, TriState.True)
            TextBoxServiceFee.Text = FormatNumber(_Total_Service_Fee, 2, TriState.True, TriState.True)
            TextBoxTotalLoanAmount.Text = FormatNumber((Total_Amortization), 2, TriState.True, TriState.True)

            ' datepayment is the last row's date, the same value stored as maturity.
            DateTimePickerMaturityDate.Value = datepayment

            MsgBox("Amortization created successfully.", MsgBoxStyle.Information, Text)

        Catch ex As Exception
            Try
                ' The rollback undoes the delete and every row inserted so far, and its own Try
                ' stops a failing rollback from hiding the first error.
                command.CommandText = "ROLLBACK"
                command.ExecuteNonQuery()
            Catch
            End Try
            MsgBox(ex.Message)
        Finally
            command.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ' GetAvailableDocNum: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ' GetAvailableDocNum: as in frmLoanApplicationStraight_Restructure (frmLoanApplicationStraight_Restructure.CheckVoucher.vb)
    Private Function GetAvailableDocNum(ByVal iddoc_type As String) As DOCUMENT_NUMBER_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim documentnumberitems As New DOCUMENT_NUMBER_ITEMS
        ' This result stays empty unless a free number passes the existence check, so callers test
        ' iddoc_num for Nothing.
        Dim documentnumberitemsnothing As DOCUMENT_NUMBER_ITEMS
        documentnumberitemsnothing = documentnumberitems
        Dim strsql As String

        Try
            cmd.Connection = myConn
            ' The lowest unused number of the type is taken, one row at most.
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type)

            da.SelectCommand = cmd

            da.Fill(dt)

            Dim dt_doc_num As DataTable = dt
            If dt_doc_num.Rows.Count > 0 Then

                strsql = dt_doc_num.Rows(0)("iddoc_num").ToString

                ' The number is marked used in both branches. When it is already on a transaction,
                ' the result stays empty and the caller stops; its next call moves on to the next
                ' free number.
                If Not Check_Tran_Exist(strsql) Then 'check if already exist on tran
                    documentnumberitemsnothing.iddoc_num = dt_doc_num.Rows(0)("iddoc_num").ToString
                    documentnumberitemsnothing.doc_num = dt_doc_num.Rows(0)("doc_num").ToString

                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                    cmd.Parameters.AddWithValue("@iddoc_num", documentnumberitemsnothing.iddoc_num)
                    ' The number is marked used here, before the caller saves its header.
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

        ' The result is empty when no free number exists, when the number was already taken, or
        ' when an error was shown.
        Return documentnumberitemsnothing

    End Function

    ' ComputePrincipalAmount: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The saved loan amount is preferred; the text box is used only when no loan row or amount
        ' is loaded, and it counts as 0 when not numeric.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Add-on interest joins the principal only for straight loans. Example: 10,000.00 at 12% a
        ' year over 6 months gives 10,000.00 + 600.00 = 10,600.00.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        ' The result is rounded to cents so it matches the amounts written on the other lines.
        Return Math.Round(principal, 2)
    End Function

    ' Compute_TotalInterest: as in frmLoanApplication_Restructure (frmLoanApplication_Restructure.Members.vb)
    ''' <summary>
    ''' Add-on interest of the whole loan: amount x rate x term. The rate is per year when the loan
    ''' type's interest is "YEAR" (MONTH terms count as months / 12 of a year, DAY terms over a
    ''' 360-day year, as in the amortization routines), else per term unit.
    ''' </summary>
    Private Function Compute_TotalInterest() As Double
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        ' Any non-numeric box counts as zero, so the interest comes out as 0.00 rather than the
        ' routine throwing.
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' Example: 10,000.00 at 12% yearly gives 600.00 over 6 months and 300.00 over 90 days. Any
        ' other interest type applies the rate per term unit, so 2% over 6 months gives 1,200.00.
        If interest_type = "YEAR" Then
            Select Case terms_type
                Case "MONTH"
                    terms = terms / 12
                Case "DAY"
                    terms = terms / 360
            End Select
        End If
        ' The total is rounded once here; the callers divide it by the number of payments and
        ' round each share again.
        Return Math.Round(loan * rate * terms, 2)
    End Function

End Class
