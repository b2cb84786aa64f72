Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

Partial Public Class frmTranCashDisbursementCheck

    ' (as in frmTranSavingsInterest)
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub CheckBoxSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.Click
        ' Only administrators may change the summary flag, and only once a document is loaded.
        If Not gbAdminStatus Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            If CheckBoxSummary.Checked = True Then
                If MsgBox("Uncheck SUMMARY for this document?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit pushes the checkbox change into the bound row first, so the Update
                    ' that follows sends it to the database.
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was UN-SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            Else
                If MsgBox("Check SUMMARY for this DOCUMENT?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor appear before the blocking Update starts.
                    Application.DoEvents()
                    CheckBoxSummary.Checked = True
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally also runs on the Exit Sub paths inside Try, so the cursor is always
            ' restored.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        UpdateClient()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonEditGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonEditGL.Click
        UpdateGL_Only()
    End Sub

    ' (as in frmTranZALVATIA)
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub AddCheckItem()

        Try
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A new check is refused while the last check still has no bank of ours, so at most one
            ' check lacks its bank.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_our")) Then
                    Exit Sub
                End If
            End If

            ' The check's client and account name are taken from the first detail line.
            myBindingSourceTranDet.Position() = 0

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' A non-numeric total makes CType throw, and the Catch below shows the error.
            ' A voucher pays out its debit lines, so the check needs a debit total.
            Dim total_debit As Double = CType(TextBoxTotalDebit.Text, Double)
            If total_debit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                ' The number "NONE" and the amount 0 are placeholders until the user edits the new
                ' row.
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                ' The payee is kept to at most 30 characters.
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                dgvCheck.CurrentCell = dgvCheck.Item("check_number", dgvCheck.CurrentRow.Index)
                dgvCheck.Focus()
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub AddTrandetItem()

        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' A new line is refused while the last line still has no GL account, so at most one
            ' unlinked line is pending at a time.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) = True Then
                    Exit Sub
                End If
            End If

            'add item
            Dim myRow As DataRow
            myRow = myDataSetTranDet.Tables(0).NewRow
            myRow("idtran") = IDTran
            ' New lines start at zero on both sides. Any line still zero at posting time is
            ' deleted.
            myRow("debit") = "0"
            myRow("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            myBindingSourceTranDet.MoveLast()

            ' The cursor moves to the first column of the new line for entry.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub UpdateClient()
        Try
            'Only admin and user who have edit right  can update
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            'Require transaction header to be saved
            If IDTran = 0 Then Exit Sub

            'Cannot update if posted
            'use current value becase there is no old data to copy
            If CheckBoxPosted.Checked Then Exit Sub

            'Cannot update if transaction has no detail
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            'Do not update if created by Account Register
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub

            'Do not update if created by Loans Made
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub

            'Select Client to update
            If fSelectClient.ShowDialog() = DialogResult.OK Then
                'When updating client, remove the account register and loan links if any because they are mapped to client

                Dim drv As DataGridViewRow
                ' The new client is set only on the grid cells. Nothing in this method calls the
                ' adapter to save it.
                drv = dgvTranDet.CurrentRow

                'If this was created by a loan then delete the related entries in trandet_loan
                If Not IsDBNull(drv.Cells("doc_num_loan").Value) Then
                    TrandetLoanDelete(drv.Cells("idtrandet").Value)
                    drv.Cells("doc_num_loan") = Nothing
                End If

                If Not IsDBNull(drv.Cells("doc_num_ar").Value) Then
                    TrandetAccountDelete(drv.Cells("idtrandet").Value)
                    drv.Cells("doc_num_loan") = Nothing
                End If

                'Update current row with new selection
                'System updates happen automatically, user update must handle manually here, namely GL and Client
                drv.Cells("idclient").Value = fSelectClient.Idclient_return
                drv.Cells("client_code").Value = fSelectClient.client_code_return
                drv.Cells("account_name").Value = fSelectClient.client_name_return
                drv = Nothing
                'Move cell to GL column
                dgvTranDet.CurrentCell = dgvTranDet("gl4_code", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub Item_Explanation()
        If dgvTranDet.RowCount = 0 Then Exit Sub
        Dim row_active As DataGridViewRow
        row_active = dgvTranDet.CurrentRow
        ' This is the zero-based position of the row in the grid.
        fItemExplanation.item_number_pass = row_active.Index
        fItemExplanation.loan_ref_pass = row_active.Cells("doc_num_loan").Value & ""
        fItemExplanation.account_ref_pass = row_active.Cells("doc_num_ar").Value & ""
        fItemExplanation.client_code_pass = row_active.Cells("client_code").Value & ""
        fItemExplanation.client_name_pass = row_active.Cells("account_name").Value & ""
        fItemExplanation.gl4_code_pass = row_active.Cells("gl4_code").Value & ""
        fItemExplanation.gl4_name_pass = row_active.Cells("gl4_name").Value & ""
        fItemExplanation.debit_pass = row_active.Cells("debit").Value & ""
        fItemExplanation.credit_pass = row_active.Cells("credit").Value & ""
        ' Passed without appending "", unlike the cells above, so a null id reaches the
        ' explanation form as is.
        fItemExplanation.idtrandet_pass = row_active.Cells("idtrandet").Value
        fItemExplanation.ShowDialog()
        row_active = Nothing
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub UpdateLoanNewRelease()
        ' These are created outside the Try so the Finally can dispose them and reset the cursor
        ' on every exit, including the early Exit Sub checks.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cm As New MySqlCommand

        Try
            'Only admin and user who have edit right  can update
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            'Require transaction header to be saved
            If IDTran = 0 Then Exit Sub

            'Cannot update if posted
            'use current value becase there is no old data to copy
            If CheckBoxPosted.Checked Then Exit Sub

            'Remove empty row, if any, users might highlight the blank row and select loan period
            'Remove empty row so the new entries are added at the end properly
            'This might happen before the auto add row
            If Not (myDataSetTranDet.Tables(0).Rows.Count <= 0) Then
                'Check for blank by checking id, if blank remove the row
                myBindingSourceTranDet.MoveLast()
                ' A null idtrandet on the last row marks a row that was never saved. Removing it
                ' first makes the imported rows follow the saved rows instead of a blank one.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    Me.dgvTranDet.Refresh()
                End If
            End If

            'Select Loans New Release to use
            If fSelectLoanNewRelease.ShowDialog() = DialogResult.OK Then
                ' DoEvents lets the wait cursor appear before the query runs.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                'Initialize variable
                Dim idloan As String = ""
                idloan = CStr(fSelectLoanNewRelease.Idloan_return)

                'Read net proceed entries of the selected loan
                cm.Connection = myConn
                ' The LEFT JOINs keep every net proceed row of the loan even when a GL, client,
                ' loan or account register is not found. In that case the joined columns come back
                ' null. doc_num_loan comes through the previous loan and doc_num_ar through the
                ' account register.
                cm.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, c.client_code, c.account_name, tn.debit, tn.credit, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, tn.idaccount_register FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 LEFT JOIN client c ON tn.idclient=c.idclient LEFT JOIN loan l ON tn.idloan_previous=l.idloan LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num WHERE tn.idloan=@idloan"
                ' The loan id is passed as a parameter rather than joined into the SQL text.
                cm.Parameters.AddWithValue("@idloan", idloan)
                da.SelectCommand = cm
                da.Fill(dt)

                'Add each net proceed row to transaction detail
                With dt
                    If .Rows.Count > 0 Then
                        'Declare variables to hold values
                        Dim ctr As Integer
                        Dim loan_idgl4, loan_gl4_code, loan_gl4_name, loan_idclient, loan_client_code, loan_account_name As String
                        Dim loan_debit, loan_credit As Double
                        Dim doc_num_loan, dt_idloan, doc_num_ar, dt_idaccount_register As String
                        For ctr = 0 To .Rows.Count - 1
                            ' The GL and client fields may be NULL from the LEFT JOINs, so they get
                            ' the same guard and an absent one reads as "".
                            loan_idgl4 = CStr(.Rows(ctr).Item("idgl4") & "")
                            loan_gl4_code = CStr(.Rows(ctr).Item("gl4_code") & "")
                            loan_gl4_name = CStr(.Rows(ctr).Item("gl4_name") & "")
                            loan_idclient = CStr(.Rows(ctr).Item("idclient") & "")
                            loan_client_code = CStr(.Rows(ctr).Item("client_code") & "")
                            loan_account_name = CStr(.Rows(ctr).Item("account_name") & "")
                            loan_debit = CDbl(.Rows(ctr).Item("debit"))
                            loan_credit = CDbl(.Rows(ctr).Item("credit"))

                            ' Appending "" turns DBNull into an empty string, so a missing
                            ' previous loan or account register becomes "". The checks below that
                            ' decide whether to set and link those columns depend on this.
                            dt_idloan = CStr(.Rows(ctr).Item("idloan_previous") & "")
                            doc_num_loan = CStr(.Rows(ctr).Item("doc_num_loan") & "")

                            dt_idaccount_register = CStr(.Rows(ctr).Item("idaccount_register") & "")
                            doc_num_ar = CStr(.Rows(ctr).Item("doc_num_ar") & "")

                            'Create and add new row to dataset
                            Dim drv As DataRow
                            drv = myDataSetTranDet.Tables(0).NewRow
                            ' This ties each imported line to the current header.
                            drv.Item("idtran") = IDTran

                            If Not dt_idloan = "" Then
                                drv.Item("idloan") = dt_idloan
                                drv.Item("doc_num_loan") = doc_num_loan
                            End If


                            If Not dt_idaccount_register = "" Then
                                drv.Item("idaccount_register") = dt_idaccount_register
                                drv.Item("doc_num_ar") = doc_num_ar
                            End If

                            If Not loan_idgl4 = "" Then drv.Item("idgl4") = loan_idgl4
                            drv.Item("gl4_code") = loan_gl4_code
                            drv.Item("gl4_name") = loan_gl4_name
                            If Not loan_idclient = "" Then drv.Item("idclient") = loan_idclient
                            drv.Item("client_code") = loan_client_code
                            drv.Item("account_name") = loan_account_name
                            drv.Item("debit") = loan_debit
                            drv.Item("credit") = loan_credit

                            myDataSetTranDet.Tables(0).Rows.Add(drv)

                            'Save
                            myBindingSourceTranDet.EndEdit()
                            ' Each row is saved as soon as it is added, so GetLastID can be read
                            ' for this row before the next one. The trandet_loan and account links
                            ' need that id.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Dim trandet_idtrandet As String = GetLastID()
                            ' A zero id skips writing both links for this row.
                            If CDbl(trandet_idtrandet) <> 0 Then

                                If Not dt_idloan = "" Then
                                    TrandetLoanAdd(trandet_idtrandet, dt_idloan)
                                End If


                                If Not dt_idaccount_register = "" Then
                                    TrandetAccountAdd(trandet_idtrandet, dt_idaccount_register)
                                End If

                            End If
                        Next

                        'Save
                        myBindingSourceTranDet.EndEdit()
                        ' A final save, then a reload from the database, so the grid shows the
                        ' stored rows and totals include the imported amounts.
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        'Fill
                        FillData_TranDet(IDTran)
                        RefreshTotals()
                    End If
                End With
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cm.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranZALVATIA)
    ''' <summary>
    ''' An open help window is found by its caption and brought forward rather than opened twice, so
    ''' the caption here must match the Text set below.
    ''' </summary>
    Private Sub F1Help()
        Try
            For Each CtrlSearch In MDIParent1.MdiChildren
                If CtrlSearch.Text = "How to Receive Collection" Then
                    CtrlSearch.BringToFront()
                    Exit Sub
                End If
            Next

            Dim frmHelp As New frmHelp
            ' The page is loaded from the folder the program runs from.
            frmHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            frmHelp.Text = "How to Receive Collection"
            frmHelp.MdiParent = MDIParent1
            frmHelp.Show()
            frmHelp.Focus()
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each CtrlSearch In MDIParent1.MdiChildren
            If CtrlSearch.Text = "Collection Hot Keys" Then
                CtrlSearch.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub SearchDocument()
        Try
            'Search and possibly add a new record at the end of the bind source
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then
                ' Find returns -1 when the document is not already in the list.
                Dim i As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If i < 0 Then
                    'Insert new document to list if not exist
                    Dim dr As DataRow
                    ' The document row is added to the local list only. Nothing in this method
                    ' writes it to the database.
                    dr = myDataSetDocNumUsed.Tables(0).NewRow
                    dr("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    dr("doc_num") = fSelectDocumentUsed.doc_num_return
                    dr("idproject") = ProjectID
                    dr("iddoc_type") = DocType_ID
                    dr("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(dr)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    'Move to list
                    myBindingSourceDocNumUsed.Position = i
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Errors are matched by message text. "Column" is tested first, so a message
            ' containing both words gets the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ' (as in frmTranZALVATIA)
    ''' <summary>
    ''' Finds an open hot keys window by its caption so it is reused. The caption must match the
    ''' Text set below.
    ''' </summary>
    Private Sub HotKeys()
        For Each CtrlSearch In MDIParent1.MdiChildren
            If CtrlSearch.Text = "Collection Hot Keys" Then
                CtrlSearch.BringToFront()
                Exit Sub
            End If
        Next

        Dim frmHelp As New frmHelp
        frmHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        frmHelp.Text = "Collection Hot Keys"
        frmHelp.MdiParent = MDIParent1
        frmHelp.Show()
        frmHelp.Focus()
        ' Focus goes to the browser so keys act on the page.
        frmHelp.WebBrowser1.Focus()
    End Sub

    ''' <summary>
    ''' Hands the voucher to its printing screen: number, date, the payee and check of the first
    ''' check line, the client of the first line, the amount (the checks' total, else the total
    ''' credit) in words, and the lines as the grid shows them.
    ''' </summary>
    Private Sub PrintVoucher(ByVal fPrinting As Object)
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        Dim total_amount As Double = 0
        Dim payee As String = ""
        Dim check_number As String = ""
        Dim check_date As String = ""
        Dim bank_name As String = ""
        If dgvCheck.Rows.Count > 0 Then
            For Each r As DataGridViewRow In dgvCheck.Rows
                If Not r.IsNewRow AndAlso IsNumeric(r.Cells("check_amount").Value) Then total_amount += CDbl(r.Cells("check_amount").Value)
            Next
            payee = dgvCheck.Rows(0).Cells("payee").Value & ""
            check_number = dgvCheck.Rows(0).Cells("check_number").Value & ""
            If IsDate(dgvCheck.Rows(0).Cells("check_date").Value & "") Then check_date = Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value), "MM-dd-yyyy")
            bank_name = dgvCheck.Rows(0).Cells("bankname").Value & ""
        End If
        If total_amount = 0 AndAlso IsNumeric(TextBoxTotalCredit.Text) Then total_amount = CDbl(TextBoxTotalCredit.Text)

        fPrinting.doc_num_pass = TextBoxDocNum.Text
        fPrinting.doc_date_pass = DateTimePickerDocDate.Text
        fPrinting.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        fPrinting.account_name_pass = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrinting.payee_pass = payee
        fPrinting.total_amount_pass = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
        fPrinting.amount_in_words_pass = SpellNumber(CStr(total_amount))
        fPrinting.explanation_pass = TextBoxExplanation.Text
        fPrinting.idtran_pass = IDTran
        fPrinting.entered_by_pass = Trim(TextBoxUser.Text)
        fPrinting.bank_name_pass = bank_name
        fPrinting.check_number_pass = check_number
        fPrinting.check_date_pass = check_date
        fPrinting.dgvTrandet_pass = dgvTranDet
        fPrinting.ShowDialog()
    End Sub

    Private Sub ButtonPrintDocCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintDocCustom.Click
        PrintVoucher(fPrintingCustomCV)
    End Sub

    Private Sub ButtonPrintWD_Click(sender As Object, e As EventArgs) Handles ButtonPrintWD.Click
        PrintVoucher(fPrintingCustomCV_WD)
    End Sub

    ''' <summary>
    ''' Prints the current check line on the bank check: payee (or the client's account name),
    ''' amount, amount in words, check date and number, and the voucher number.
    ''' </summary>
    Private Sub ButtonCheckPrint_Click(sender As Object, e As EventArgs) Handles ButtonCheckPrint.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvCheck.Rows.Count <= 0 OrElse dgvCheck.CurrentRow Is Nothing Then Exit Sub

        With dgvCheck.CurrentRow
            Dim check_amount As Double = 0
            If IsNumeric(.Cells("check_amount").Value) Then check_amount = CDbl(.Cells("check_amount").Value)
            fPrintingCheck.pay_to_pass = .Cells("payee").Value & ""
            If dgvTranDet.Rows.Count > 0 Then
                fPrintingCheck.pay_to_pass2 = dgvTranDet.Rows(0).Cells("account_name").Value & ""
            Else
                fPrintingCheck.pay_to_pass2 = .Cells("payee").Value & ""
            End If
            fPrintingCheck.check_amount_pass = FormatNumber(check_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            fPrintingCheck.amount_in_words_pass = SpellNumber(CStr(check_amount))
            fPrintingCheck.check_date_pass = .Cells("check_date").Value & ""
            fPrintingCheck.check_number_pass = .Cells("check_number").Value & ""
            fPrintingCheck.cv_number_pass = TextBoxDocNum.Text
        End With
        fPrintingCheck.ShowDialog()
    End Sub

    Private Sub ToolStripButtonF1_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1.Click
        F1Help()
    End Sub

    ''' <summary>
    ''' Removes the loan or account reference of the current line (the line and its amounts stay),
    ''' while the document is not posted.
    ''' </summary>
    Private Sub ToolStripButtonRemoveRef_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveRef.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If dgvTranDet.CurrentRow Is Nothing Then Exit Sub
        Try
            With dgvTranDet.CurrentRow
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxSummary_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSummary.CheckedChanged
        ' The colour follows the summary flag as UpdateReadOnlyStatus sets it.
        If CheckBoxSummary.Checked = True Then
            CheckBoxSummary.ForeColor = Color.Gold
        Else
            CheckBoxSummary.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Opens the petty cash fund screen to replenish the fund with this voucher.
    ''' </summary>
    Private Sub ButtonReplenishment_Click(sender As Object, e As EventArgs) Handles ButtonReplenishment.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If IDTran = 0 Then Exit Sub
        fPettyCashFund.ID_Tran_pass = IDTran
        fPettyCashFund.CV_Number_pass = TextBoxDocNum.Text
        fPettyCashFund.posted_pass = CheckBoxPosted.Checked
        fPettyCashFund.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the batch loans screen with this voucher's number and lines (for the fund amount).
    ''' </summary>
    Private Sub ButtonBatchLoan_Click(sender As Object, e As EventArgs) Handles ButtonBatchLoan.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        fBatchLoans.jvnumber_pass = TextBoxDocNum.Text
        fBatchLoans.trandetjv_pass = myDataSetTranDet
        fBatchLoans.ShowDialog()
    End Sub

    ' (as in frmTranCashCollection3)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' One decimal digit is padded, so ".5" becomes "50". Digits past the second are cut
            ' off, not rounded, so 0.125 gives "12".
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        ' The number is read in groups of three digits from the right. Place(1) is empty, so the
        ' lowest group gets no scale word. Groups past trillions also get no scale word.
        intCount = 1
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' An all-zero group adds nothing, so 1000005 reads "One Million Five" with no
            ' "Thousand".
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        ' A zero whole part reads "No", so 0 gives "No Pesos Only".
        Select Case Dollars
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        Select Case Cents
            ' A number with no decimal point ends in " Pesos Only".
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' A zero group returns empty, so the caller skips its scale word.
        If Val(MyNumber) = 0 Then Return ""
        ' Left-pads to three digits, so "5" is read as "005".
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A leading 1 means 10 to 19, which is read as a single word. Any other tens digit gives a
        ' tens word followed by the ones digit.
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then

            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
            End Select
        Else ' If the value is between 20 and 99...
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1))
        End If
        GetTens = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetDigit(ByVal Digit As String) As String
        Select Case Val(Digit)
            Case 1 : GetDigit = "One"
            Case 2 : GetDigit = "Two"
            Case 3 : GetDigit = "Three"
            Case 4 : GetDigit = "Four"
            Case 5 : GetDigit = "Five"
            Case 6 : GetDigit = "Six"
            Case 7 : GetDigit = "Seven"
            Case 8 : GetDigit = "Eight"
            Case 9 : GetDigit = "Nine"
            Case Else : GetDigit = ""
        End Select
    End Function

    ''' <summary>
    ''' Ctrl+G / Edit GL: only the account of the current line changes; its client, amounts and
    ''' loan or account reference stay.
    ''' </summary>
    Private Sub UpdateGL_Only()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                End With
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawal's UpdateLoanReference: the line is tagged to a posted loan, with its
    ' interest and service fee lines)
    ''' <summary>
    ''' Points the current line at a released loan and adds one zero-amount line each for the loan's
    ''' interest and service fee accounts, when it has them. Focus then moves to credit.
    ''' </summary>
    Private Sub UpdateLoanPreviousBalance()
        Dim dt As New DataTable
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A line tied to a check keeps its reference, and the loan picker is not shown.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub ' dont update if has check in

            '***********************************************************************
            '** interest and service fee
            '***********************************************************************
            Dim gl4 As String
            Dim ArrayIntSerItem As LOAN_PAYMENTS_ITEMS
            Dim lastId As String

            '***********************************************************************
            '** loan
            '***********************************************************************
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Index of the last grid row, taken before any lines are added. The new id is
                ' written back only when the edited line is that last one.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    ' The counterpart of the loan removal in UpdateAccountReference: the account
                    ' posting for this line is removed before it becomes a loan line.
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        '*************************************************************************************************
                        '* unpost account register because account will be replaced -->> will be posted again later
                        '*************************************************************************************************
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_ar") = Nothing
                    End If

                    .Item("idtran") = IDTran
                    .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                    .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                    .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                    .Item("debit") = 0
                    .Item("credit") = 0

                    Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' The line is saved above, before this call, so a new line already has its
                    ' database id when the loan posting is linked. A nonzero lastId is used;
                    ' otherwise the line's own idtrandet is used. A line saved before keeps its own
                    ' idtrandet: its save was an UPDATE and the last insert id is stale.
                    If isNewLine Then lastId = GetLastID() Else lastId = .Item("idtrandet")
                    If lastId <> 0 Then
                        TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                    Else
                        TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                    End If

                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ' Interest and service fee accounts are looked up from the loan's GL account. An
                ' empty code means the loan has no such charge, and no extra line is added.
                ArrayIntSerItem = GetLoanInterest_ServiceFee(gl4)

                '***********************************************************************
                '* ADD INTEREST ITEM IF CURRENT LOAN HAS INTEREST
                '***********************************************************************
                If ArrayIntSerItem.Interest_code <> "" Then
                    Dim interestrow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    With interestrow

                        ' Each extra line carries the same loan document and client with zero
                        ' amounts, and is linked to the same loan as the main line.
                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Interest_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Interest_code
                        .Item("gl4_name") = ArrayIntSerItem.Interest_name
                        .Item("debit") = 0
                        .Item("credit") = 0


                        myDataSetTranDet.Tables(0).Rows.Add(interestrow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        myBindingSourceTranDet.MoveLast()
                        ' The binding source now points at the row just added, so currrow is
                        ' switched to it. The id written back below then lands on the interest
                        ' line, not the loan line.
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()

                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    currrow.Item("idtrandet") = lastId
                End If
                '***********************************************************************

                '***********************************************************************
                '* ADD SERVICE FEE ITEM IF CURRENT LOAN HAS SERVICE FEE
                '***********************************************************************
                If ArrayIntSerItem.Service_Fee_code <> "" Then
                    Dim servicefeerow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    servicefeerow = myDataSetTranDet.Tables(0).NewRow

                    With servicefeerow
                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Service_Fee_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Service_Fee_code
                        .Item("gl4_name") = ArrayIntSerItem.Service_Fee_name
                        .Item("debit") = 0
                        .Item("credit") = 0

                        myDataSetTranDet.Tables(0).Rows.Add(servicefeerow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                        myBindingSourceTranDet.MoveLast()
                        ' As with interest, currrow moves to the service fee line before its id is
                        ' written back.
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    currrow.Item("idtrandet") = lastId
                End If

                '***********************************************************************

                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            myAdapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub UpdateGL()

        Try

            'exit if normal user and no add right
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            'EXIT IF NEW DOCUMENT
            If IDTran = 0 Then
                Exit Sub
            End If

            'EXIT IF POSTED
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            'exit if no data
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            'exit loan release
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then
                Exit Sub
            End If

            'exit if account kuhaan
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then
                Exit Sub
            End If
            'exit if account kuhaan
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then
                Exit Sub
            End If
            'exit if gl4 code already set
            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then
                Exit Sub
            End If

            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim myCurrentRow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                'DELETE RECORD IN TABLE TRANDET_ACCOUNT AND TRANDET_LOAN IF ANY
                If IsDBNull(myCurrentRow("doc_num_loan")) = False Then
                    TrandetLoanDelete(myCurrentRow("idtrandet"))
                    myCurrentRow("doc_num_loan") = Nothing
                End If
                'DELETE RECORD IN TABLE TRANDET_ACCOUNT AND TRANDET_LOAN IF ANY
                If IsDBNull(myCurrentRow("doc_num_ar")) = False Then
                    TrandetAccountDelete(myCurrentRow("idtrandet"))
                    myCurrentRow("doc_num_loan") = Nothing
                End If

                With myCurrentRow
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                End With

                ' The first Update inserts the line. GetLastID then supplies the new idtrandet,
                ' and the second Update writes the row again with that key stored in it.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                If IsDBNull(myCurrentRow("idtrandet")) = True Then
                    myCurrentRow("idtrandet") = GetLastID()
                End If

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myCurrentRow = Nothing

                ' Focus moves on to debit, following the entry order client, then GL, then
                ' amounts.
                dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
