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
                If MsgBox("Uncheck SUMMARY for this document?", MsgBoxStyle.Question + vbYesNo + vbCritical, Me.Text) = vbYes Then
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
                If MsgBox("Check SUMMARY for this DOCUMENT?", MsgBoxStyle.Question + vbYesNo + vbCritical, Me.Text) = vbYes Then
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

            ' A new check is refused while the last check still has no bank branch, so at most one
            ' check lacks a branch.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_branch")) Then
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
            Dim total_credit As Double = CType(TextBoxTotalCredit.Text, Double)
            If total_credit <= 0 Then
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
                            ' These values are converted without that guard, so a null GL, client,
                            ' debit or credit in any net proceed row throws. The loop then stops,
                            ' and rows saved in earlier passes stay saved.
                            loan_idgl4 = CStr(.Rows(ctr).Item("idgl4"))
                            loan_gl4_code = CStr(.Rows(ctr).Item("gl4_code"))
                            loan_gl4_name = CStr(.Rows(ctr).Item("gl4_name"))
                            loan_idclient = CStr(.Rows(ctr).Item("idclient"))
                            loan_client_code = CStr(.Rows(ctr).Item("client_code"))
                            loan_account_name = CStr(.Rows(ctr).Item("account_name"))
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

                            drv.Item("idgl4") = loan_idgl4
                            drv.Item("gl4_code") = loan_gl4_code
                            drv.Item("gl4_name") = loan_gl4_name
                            drv.Item("idclient") = loan_idclient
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

End Class
