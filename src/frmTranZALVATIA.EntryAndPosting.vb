' Drives entry and posting of a journal document, built from a header row (myDataSetTran), its
' detail lines (myDataSetTranDet), at most one explanation row, and the list of used document
' numbers that the navigator walks. Moving along that list changes TextBoxDocNumID, whose
' TextChanged handler offers to save pending edits, reloads the header, sets IDTran, and loads the
' lines and explanation. An IDTran of 0 or a checked Posted box stops most editing routines. Lines
' get their GL, client, loan or account reference through picker dialogs, and these routines save
' the line at once so that GetLastID can supply its idtrandet for the trandet_loan and
' trandet_account links. PostTran saves, drops zero lines, requires debits to equal credits and
' marks the loan released; posting, cancelling and deleting also write audit entries.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.Data.DataTable
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class frmTranZALVATIA

    ' (as in frmTranSavingsInterest)
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            ' Adding an explanation needs admin status or AddRight, a saved header (IDTran not 0)
            ' and an unposted document.
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' Only one explanation row per document is created here; when one already exists, the
            ' click just moves focus to the box.
            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim row As DataRow
                row = myDataSetExp.Tables(0).NewRow()
                row("idtran") = IDTran
                ' The placeholder text matters, because UpdateReadOnlyStatus keeps the box
                ' editable only while it holds text. The row reaches the database only through
                ' SaveDocument.
                row("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(row)
                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()

            Else
                TextBoxExplanation.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            ' TextBoxDocNumID is bound to the used-number list, so this handler fires whenever the
            ' navigator moves. Pending edits of the document being left are offered for saving
            ' first, before FillData_Tran replaces the datasets that hold them.
            CheckforChanges()

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the status text and wait cursor paint before the database calls block
            ' the UI thread.
            Windows.Forms.Application.DoEvents()

            FillData_Tran()
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' IDTran is read from the header at the current binding position and drives the
                ' detail and explanation queries that follow.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' When no header exists for this number, the old lines and explanation are emptied
                ' so nothing from the previous document stays on screen.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            ' Totals and the locked state are recomputed after loading, because the Posted box now
            ' shows the new header's value through its binding.
            RefreshTotals()

            UpdateReadOnlyStatus()


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally restores the status text and cursor even when loading fails.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            ' The edited row is taken from the binding-source position, which follows the grid's
            ' current row.
            Dim row As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                ' A line holds one side only: a nonzero debit zeros its credit, and a nonzero
                ' credit zeros its debit. For example, credit 200 followed by debit 50 leaves
                ' debit 50 and credit 0. Entering 0 leaves the other side alone.
                Case "debit"
                    If Not row("debit") = 0 Then row("credit") = 0
                Case "credit"
                    If Not row("credit") = 0 Then row("debit") = 0
            End Select

            ' A line tied to a check keeps the link while its credit is positive. Once the credit
            ' is 0 or less, the check id and check_in are cleared. Both paths go through
            ' UpdateChecksSearch, which refreshes the totals.
            If Not IsDBNull(row("idcheck")) Then
                Dim idcheck As String = Nothing
                idcheck = row("idcheck")
                If Not idcheck Is Nothing Then
                    Dim credit As Double = row("credit")
                    If credit > 0 Then
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        row("idcheck") = DBNull.Value
                        row("check_in") = DBNull.Value
                    End If
                End If
            Else
                ' Lines without a check refresh the totals directly.
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub dgvTranDet_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim dc As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            ' The checks run only for a cell being edited, not when the user merely moves through
            ' the grid.
            If dc.IsInEditMode Then
                Dim idtrandet As Integer = 0
                ' An unsaved line has no idtrandet yet and counts as 0 here.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")
                End If

                ' EditedFormattedValue is the text typed so far, before it is committed to the
                ' row.
                Dim outputs As String = Trim(dc.EditedFormattedValue)

                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        ' Both checks can fire in turn and show two messages; either one sets
                        ' e.Cancel, which keeps the cell in edit mode. A line gets its idtrandet
                        ' when a GL, account or loan picker saves it, so amounts can only be typed
                        ' after that.
                        If outputs = "" Then
                            MsgBox("Empty debit not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", vbInformation, Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If outputs = "" Then
                            MsgBox("Empty credit not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", vbInformation, Text)
                            e.Cancel = True
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If Not myDataSetTranDet.Tables(0).Rows.Count > 0 Then Exit Sub
        ' Double-click opens the picker that matches the selected cell: account or loan reference,
        ' GL code or name, client code or name. A check_in cell does nothing here, unlike with the
        ' Enter key.
        With dgvTranDet.CurrentRow
            If .Cells("doc_num_ar").Selected = True Then
                UpdateAccountReference()
            ElseIf .Cells("doc_num_loan").Selected = True Then
                UpdateLoanPreviousBalance()
            ElseIf .Cells("gl4_code").Selected = True Then
                UpdateGL()
            ElseIf .Cells("gl4_name").Selected = True Then
                UpdateGL()
            ElseIf .Cells("client_code").Selected = True Then
                UpdateClient()
            ElseIf .Cells("account_name").Selected = True Then
                UpdateClient()
            End If
        End With
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        ' The grid reuses one TextBox for editing cells. The numeric-only KeyPress handler is
        ' therefore always removed first and added back only for debit and credit, so it neither
        ' stacks up nor filters text columns.
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = e.Control
                RemoveHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf Module1.TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub dgvTranDet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Try
            Dim row As Integer = 0
            Dim last_row As Integer = 0

            Select Case e.KeyCode
                ' Enter opens the picker for the selected column, including UpdateChecks for
                ' check_in. SuppressKeyPress stops the grid from also moving to the next row.
                Case Keys.Enter
                    With dgvTranDet.CurrentRow
                        If .Cells("doc_num_ar").Selected = True Then
                            UpdateAccountReference()
                        ElseIf .Cells("doc_num_loan").Selected = True Then
                            UpdateLoanPreviousBalance()
                        ElseIf .Cells("client_code").Selected = True Then
                            UpdateClient()
                        ElseIf .Cells("account_name").Selected = True Then
                            UpdateClient()
                        ElseIf .Cells("gl4_code").Selected = True Then
                            UpdateGL()
                        ElseIf .Cells("gl4_name").Selected = True Then
                            UpdateGL()
                        ElseIf .Cells("check_in").Selected = True Then
                            UpdateChecks()
                        End If
                    End With
                    e.SuppressKeyPress = True

                ' The numeric keypad plus key adds a line while the grid has focus.
                Case Keys.Add
                    AddTrandetItem()
                    e.SuppressKeyPress = True

                Case Keys.Down
                    ' Arrow down on the last line appends a new one, so the cursor can run off the
                    ' end into a blank line. AddTrandetItem declines while the last line still has
                    ' no GL.
                    last_row = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If myBindingSourceTranDet.Position = last_row Then
                        AddTrandetItem()
                    End If

                Case Keys.Up
                    ' Arrow up from the last line discards it if it was never saved (no
                    ' idtrandet), which undoes a blank line added by arrow down.
                    last_row = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If myBindingSourceTranDet.Position = last_row Then
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                            myBindingSourceTranDet.RemoveCurrent()
                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                    End If

                ' F10 is a shortcut for the loan picker.
                Case Keys.F10
                    UpdateLoanPreviousBalance()

            End Select
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Information)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        ' Deleting a line needs rights and an unposted document, and the confirmation defaults to
        ' No.
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", vbDefaultButton2 + vbYesNo + vbCritical, Text) = vbYes Then
                Dim idcheck As String = ""

                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                End If
                ' RemoveCurrent marks the row deleted, and the adapter Update sends the DELETE at
                ' once; the removal is not held back until Save.
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
                MsgBox("Delete successful.", vbInformation, Text)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If Not myDataSetTran.Tables(0).Rows.Count > 0 Then Exit Sub

            ' The audit text is built before the header is removed, while the bound number and
            ' date controls still show it. It reads "#", the document number, " / ", then the date
            ' in yyyy-MMM-dd form.
            If MsgBox("Do you want to DELETE this DOCUMENT?", vbDefaultButton2 + vbYesNo + vbCritical, Text) = vbYes Then
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "DELETE"
                audit_str = audit_reference & " / " & audit_doc_date
                MDIParent1.StatusInitial.Text = "Deleting record. Please wait..."
                Windows.Forms.Application.DoEvents()

                Dim doc_num_id As String = TextBoxDocNumID.Text
                ' The header delete is written to the database immediately through myAdapterTran.
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' The matching entry is dropped from the local used-number list, and if entries
                ' remain, the document at the new position is reloaded.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                ' Audit entries from this form are filed under the "JV" type.
                Add_Audit_Trail(audit_activity, "JV", audit_str)
                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        ' When focus leaves the grid, the first line without an idtrandet (never saved) is
        ' removed, so a blank trailing line does not stay behind. Only one such line is removed
        ' per call.
        Dim index As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If index >= 0 Then
            myBindingSourceTranDet.Position = index
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub CheckBoxCancelled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ' (as in frmTranSavingsInterest)
    ''' <summary>
    ''' The explanation box is colored on focus and restored on leave by the shared grid module.
    ''' </summary>
    Private Sub TextBoxExplanation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.GotFocus
        ModuleDatagridview.ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub TextBoxExplanation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.LostFocus
        ModuleDatagridview.ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        ' Either allowance flag lets the date dialogs open; with both off, the click stops with a
        ' message.
        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", MsgBoxStyle.Information, "Lock in Period")
            Exit Sub
        End If
        Dim myDialog As DialogSetDate
        Dim dsetdate As frmLoginSetDate
        dsetdate = New frmLoginSetDate
        myDialog = New DialogSetDate
        Try
            ' With bAllowUsersToChangeDate set, the date dialog opens directly for the signed-in
            ' user and receives the document number. Without it, a login dialog must succeed first
            ' and supplies the user name.
            If bAllowUsersToChangeDate = True Then
                myDialog.DocNum_pass = TextBoxDocNum.Text
                myDialog.UserName_pass = gsUser
                If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DateTimePickerDocDate.Value = myDialog.setdate_return
                End If
            Else
                If dsetdate.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    myDialog.UserName_pass = dsetdate.UserName_return
                    If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DateTimePickerDocDate.Value = myDialog.setdate_return
                    End If
                Else
                    ' Leaving from inside Try still runs Finally, so both dialog instances are
                    ' disposed.
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            dsetdate.Dispose()
            myDialog.Dispose()
        End Try
    End Sub

    ' (as in frmTranZALVATIA_View)
    Private Sub dgvTranDet_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.GotFocus

    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' Whatever date was picked is replaced by DateValidation's result before focus leaves the
        ' picker.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    ''' <summary>
    ''' These focus handlers only change colours and leave the data untouched.
    ''' </summary>
    Private Sub dgvTranDet_LostFocus(sender As Object, e As EventArgs) Handles dgvTranDet.LostFocus
        ColumnHeaderColor_LostFocus(dgvTranDet)
    End Sub

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Focus goes back to the Add button after posting.
    ''' </summary>
    Private Sub ButtonPost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        btnAdd.Focus()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub CheckBoxSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.Click
        ' Only an admin can change the summary flag, and only when a document is loaded.
        If Not gbAdminStatus Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            ' The box's state as read here picks the prompt: checked offers to clear the flag,
            ' unchecked offers to set it. Each confirmed change is written to the header at once,
            ' and UpdateReadOnlyStatus recolors the box.
            If CheckBoxSummary.Checked = True Then
                If MsgBox("Uncheck SUMMARY for this document?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    CheckBoxSummary.Checked = False
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was UN-SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            Else
                If MsgBox("Check SUMMARY for this DOCUMENT?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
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
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub UpdateLoanNewRelease()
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
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    Me.dgvTranDet.Refresh()
                End If
            End If

            'Select Loans New Release to use
            If fSelectLoanNewRelease.ShowDialog() = DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                'Initialize variable
                Dim idloan As String = ""
                ' The chosen loan id becomes the @idloan parameter of the query below.
                idloan = CStr(fSelectLoanNewRelease.Idloan_return)

                'Read net proceed entries of the selected loan
                cm.Connection = myConn
                ' Reads the net-proceed lines stored for the chosen loan. The LEFT JOINs keep a
                ' line whose GL, client, previous loan or account register is missing, and return
                ' NULL for those columns.
                cm.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, c.client_code, c.account_name, tn.debit, tn.credit, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, tn.idaccount_register FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 LEFT JOIN client c ON tn.idclient=c.idclient LEFT JOIN loan l ON tn.idloan_previous=l.idloan LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num WHERE tn.idloan=@idloan"
                cm.Parameters.AddWithValue("@idloan", idloan)
                da.SelectCommand = cm
                ' Filling a local DataTable leaves the form's detail dataset untouched until the
                ' rows are copied in below.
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
                            ' Debit and credit go through CDbl without a NULL guard. An exception
                            ' here ends the loop in the Catch, and rows saved earlier in the loop
                            ' stay saved.
                            loan_debit = CDbl(.Rows(ctr).Item("debit"))
                            loan_credit = CDbl(.Rows(ctr).Item("credit"))

                            dt_idloan = CStr(.Rows(ctr).Item("idloan_previous") & "")
                            doc_num_loan = CStr(.Rows(ctr).Item("doc_num_loan") & "")

                            dt_idaccount_register = CStr(.Rows(ctr).Item("idaccount_register") & "")
                            doc_num_ar = CStr(.Rows(ctr).Item("doc_num_ar") & "")

                            'Create and add new row to dataset
                            Dim drv As DataRow
                            drv = myDataSetTranDet.Tables(0).NewRow
                            drv.Item("idtran") = IDTran

                            ' Loan and account references are copied only when the net-proceed
                            ' line has them; otherwise those columns stay NULL in the new line.
                            If Not dt_idloan = "" Then
                                drv.Item("idloan") = dt_idloan
                                drv.Item("doc_num_loan") = doc_num_loan
                            End If


                            If Not dt_idaccount_register = "" Then
                                drv.Item("idaccount_register") = dt_idaccount_register
                                drv.Item("doc_num_ar") = doc_num_ar
                            End If

                            ' An empty id is left unset rather than written as an empty string,
                            ' while the code and name columns always receive text, which may be
                            ' empty.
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
                            ' Each line is saved as soon as it is added, so GetLastID returns this
                            ' line's new idtrandet and not that of a later one.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Dim trandet_idtrandet As String = GetLastID()
                            ' Link rows are written only for a nonzero id. For example, a
                            ' net-proceed line with a previous loan but no account register gets
                            ' one trandet_loan link and no trandet_account link.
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
                        ' A final save commits anything still pending, and FillData_TranDet then
                        ' reloads the lines so each one carries the idtrandet the database
                        ' assigned.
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

    ' (as in frmTranSavingsInterest)
    Private Sub CheckforChanges()
        Try
            ' Users who cannot edit, and posted documents, are never prompted.
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub
            ' EndEdit on all three binding sources pushes any edit still open in a control into
            ' its DataRow; without it, HasChanges would miss a value still being typed.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Then
                ' Yes saves through SaveDocument. No leaves the changes in memory, where the
                ' reload that follows in TextBoxDocNumID_TextChanged discards them.
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbInformation + vbYesNo, Text) = vbYes Then
                    SaveDocument()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' Totals are reset to 0.00 first, so an empty voucher shows zeros. A positive difference means
    ''' debits exceed credits; for example, 1,500.00 debit less 1,200.50 credit shows 299.50.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxDifference.Text = FormatNumber(0, 2, True, True)
        TextBoxTotalDebit.Text = FormatNumber(0, 2, True, True)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, True, True)
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim TotalDebit As Double
            Dim TotalCredit As Double
            ' Compute sums each column over the table's current rows, so lines deleted but not yet
            ' saved are not counted.
            TotalDebit = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            TotalCredit = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")
            TextBoxTotalDebit.Text = FormatNumber(TotalDebit, 2, True, True)
            TextBoxTotalCredit.Text = FormatNumber(TotalCredit, 2, True, True)
            TextBoxDifference.Text = FormatNumber(TotalDebit - TotalCredit, 2, True, True)
        End If
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub SearchDocument()
        Try
            'Search and possibly add a new record at the end of the bind source
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            ' The picker lists documents of this form's type, and OK returns the chosen iddoc_num
            ' and doc_num.
            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then
                Dim i As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                ' A number not yet in the navigator list is appended locally, with no adapter save
                ' here, and selected with MoveLast; a number already listed is selected by its
                ' position. Either move changes TextBoxDocNumID, whose TextChanged handler loads
                ' the document.
                If i < 0 Then
                    'Insert new document to list if not exist
                    Dim dr As DataRow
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
            ' Errors are sorted by message text: a message containing "Column" is reported as
            ' empty columns, and one containing "Duplicate" as a duplicate entry.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' A posted document locks amounts, check_in, the explanation and the date button. When
    ''' unposted, amounts are editable only for an admin or a user with AddRight. The explanation is
    ''' editable only when it already has text.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try

            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                ButtonSetDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.Black
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False
                End If

                If Not TextBoxExplanation.Text = "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If

                ButtonSetDate.Enabled = True
            End If

            ' The Cancelled and Summary boxes only change color here; neither locks a field in
            ' this routine.
            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.Black
            End If

            If CheckBoxSummary.Checked = True Then
                CheckBoxSummary.ForeColor = Color.Green
            Else
                CheckBoxSummary.ForeColor = Color.Black
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub UpdateAccountReference()
        Dim myReturnStr As String
        Dim ex As Exception

        Try

            ' An account reference can be set only on a blank line. The guards stop when the line
            ' has a check, an account or loan reference, or a GL code already.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub 'if no transaction then exit
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub

            If Me.fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    ' Cells are written through the grid and so into the bound DataRow; the
                    ' account register picker supplies the reference, the GL and the client
                    ' together.
                    .Cells("idtran1").Value = IDTran

                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return

                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return

                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return

                    .Cells("idcheck").Value = DBNull.Value
                    ' Setting an account reference clears any loan reference, just as
                    ' UpdateLoanPreviousBalance clears the account reference.
                    .Cells("doc_num_loan").Value = Nothing

                    ' The first save inserts a new line so the database assigns its id. GetLastID
                    ' reads that id back, and only then can the account register link be written.
                    ' A line saved before keeps its own idtrandet (its save was an UPDATE).
                    Dim isNewLine As Boolean = IsDBNull(.Cells("idtrandet").Value)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    If isNewLine Then myReturnStr = GetLastID() Else myReturnStr = .Cells("idtrandet").Value
                    ' A zero id writes no account link.
                    If Not myReturnStr = 0 Then
                        'TRANDETACC ADD
                        Call TrandetAccountAdd(myReturnStr, CStr(fSelectAccountRegister.idaccount_register_return))
                    End If
                    .Cells("idtrandet").Value = myReturnStr

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With
                ' Focus moves to the credit cell so the amount can be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex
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
                ' The grid row's cells are written directly, which updates the bound DataRow. No
                ' adapter is called in this routine, so the client change reaches the database at
                ' the next save.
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

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' Before any change, the date check runs ahead of the admin check. A document can be cancelled
    ''' only once it is loaded.
    ''' </summary>
    Private Sub CancelTran()
        If Not Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) Then
            MsgBox("Modification Not Allowed", vbExclamation, "Cancel Transaction")
            Exit Sub
        End If

        If gbAdminStatus = False Then Exit Sub

        If IDTran = 0 Then Exit Sub

        Try
            If CheckBoxCancelled.Checked = True Then
                ' Un-cancelling clears only the cancelled flag. The posted flag set at cancel time
                ' stays, so the document remains locked until it is unposted.
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Call Add_Audit_Trail(audit_activity, "JV", audit_str)
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    ' Cancelling also marks the document posted, which locks its lines through
                    ' UpdateReadOnlyStatus.
                    CheckBoxPosted.Checked = True
                    'save
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()
                    ' Header, lines and explanation are saved in that order, each through its own
                    ' adapter.
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    RefreshTotals()

                    'posted
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Call Add_Audit_Trail(audit_activity, "JV", audit_str)


                    MsgBox("Document was CANCELLED.", vbInformation, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' This routine also unposts when the document is already posted.
    ''' </summary>
    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' When the document is posted, this branch unposts it. That needs an admin, a document
            ' date accepted by Compare_SystemDate_DocDate, and confirmation; only the header is
            ' saved.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then Exit Sub
                If Not Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) Then
                    MsgBox("Modification Not Allowed", vbExclamation, "Post Transaction")
                    Exit Sub
                End If

                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Call Add_Audit_Trail(audit_activity, "JV", audit_str)
                End If
            Else
                ' Posting stops early when no header is loaded or when the header has no lines.
                If IDTran = 0 Then
                    MsgBox("Nothing to post.", vbInformation, Me.Text)
                    Exit Sub
                End If

                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    MsgBox("Nothing to post.", vbInformation, Me.Text)
                    Exit Sub
                End If

                'save 
                If myDataSetTranDet.HasChanges = True Then
                    ' Pending line edits are saved first so that every line has its idtrandet,
                    ' because the cleanup below finds zero lines by that id.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                'delete rows debit=0 and credit=0
                Dim drarr() As DataRow
                Dim counter As Integer = 0
                Dim ctr_postran As Integer
                Dim idtrandet As String
                Dim Position As Integer
                drarr = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                If drarr.Count > 0 Then
                    For ctr_postran = 0 To drarr.Count - 1
                        idtrandet = drarr(ctr_postran)("idtrandet")
                        Position = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                        If Position >= 0 Then
                            myBindingSourceTranDet.RemoveAt(Position)
                        End If
                    Next

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                ' A document left with no lines after the cleanup is not posted.
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                    MsgBox("Nothing to Post", vbExclamation, Me.Text)
                    Exit Sub
                End If

                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then


                    MDIParent1.StatusInitial.Text = "Posting transaction..."
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    'check debit=credit
                    Dim TotalDebit As Double = 0
                    Dim TotalCredit As Double = 0
                    ' Both totals are rounded to two decimals before they are compared, so
                    ' floating-point noise such as 100.10 + 200.20 against 300.30 is not seen as
                    ' an imbalance. A real difference of 0.01 still stops the post.
                    TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    TotalCredit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    ' Each Exit Sub from here still runs Finally, which restores the status text,
                    ' the cursor and grid focus.
                    If TotalDebit = 0 And TotalCredit = 0 Then
                        MsgBox("Nothing to post.", vbInformation, Me.Text)
                        Exit Sub

                    ElseIf Not TotalDebit = TotalCredit Then
                        MsgBox("Unbalance. Posting failed.", vbExclamation, Me.Text)
                        Exit Sub

                    End If

                    'idloan = check if released
                    Dim idloan As String = ""
                    ' For a cancelled document, all line amounts are zeroed in the grid and the
                    ' loan on the first line is unmarked as released; otherwise that loan is
                    ' marked released. Only the first line's idloan is consulted.
                    If CheckBoxCancelled.Checked = True Then
                        With dgvTranDet

                            'update to zero amount
                            If .RowCount > 0 Then
                                For i = 0 To .RowCount - 1
                                    .Rows(i).Cells("debit").Value = 0
                                    .Rows(i).Cells("credit").Value = 0
                                Next
                            End If
                        End With

                        'update released
                        idloan = (dgvTranDet.Rows(0).Cells("idloan").Value) & ""
                        If Not idloan = "" Then
                            LoanReleased_UnSet(idloan)
                        End If
                    Else
                        idloan = (dgvTranDet.Rows(0).Cells("idloan").Value) & ""
                        If Not idloan = "" Then
                            LoanReleased_Set(idloan)
                        End If
                    End If

                    'update posted
                    CheckBoxPosted.Checked = True

                    'save
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()
                    ' Posted is set only after every check has passed; then header, lines and
                    ' explanation are saved together, and the action is audited as POSTED.
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))
                    RefreshTotals()

                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Call Add_Audit_Trail(audit_activity, "JV", audit_str)

                    MsgBox("Transaction was posted.", vbInformation, Me.Text)

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub AddTrandetItem()

        Try

            ' Adding a line needs rights, a saved header and an unposted document.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' If the last line has no GL yet, no new line is added, so at most one blank line sits
            ' at the end.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) = True Then
                    Exit Sub
                End If
            End If

            'add item
            Dim myRow As DataRow
            myRow = myDataSetTranDet.Tables(0).NewRow
            ' The new line is tied to the header and starts at 0 on both sides; the "0" strings
            ' are converted by the column type. It stays unsaved, with no idtrandet, until a
            ' picker saves it.
            myRow("idtran") = IDTran
            myRow("debit") = "0"
            myRow("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            myBindingSourceTranDet.MoveLast()

            ' The cursor lands on the loan reference cell of the new line, ready for a picker.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub UpdateChecks()

        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If IDTran = 0 Then Exit Sub 'if no transaction then exit
        If CheckBoxPosted.Checked = True Then Exit Sub

        ' A check needs an existing line with a positive credit and a client; each missing
        ' condition stops with a message.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", vbInformation, Me.Text)
            Exit Sub
        End If

        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", vbInformation, Me.Text)
            Exit Sub
        End If

        Dim idclient As String = Nothing
        Dim account_name As String = Nothing
        Dim amount As Double = 0
        Dim check_in As String = Nothing
        Dim idcheck As String = Nothing
        Dim doc_num_loan As String = Nothing

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            If IsDBNull(.Item("idclient")) = True Then
                MsgBox("No client found.", vbInformation, Me.Text)
                Exit Sub
            End If
            If idclient = Nothing Then
                idclient = .Item("idclient")
            ElseIf Not idclient = .Item("idclient") Then
                MsgBox("Client is not the same.", vbInformation, Me.Text)
                Exit Sub
            End If

            account_name = .Item("account_name")

            .Item("check_in") = check_in
        End With

        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            .Item("idcheck") = idcheck
        End With

        RefreshTotals()

    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub RefreshData()
        Try
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Windows.Forms.Application.DoEvents()

            ' Users and the header reload first. IDTran is reset to 0, so when no header matches
            ' the current number, the line and explanation queries run with 0.
            FillData_Users()
            FillData_Tran()

            IDTran = 0

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If


            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            ' Focus returns to the grid even when loading failed.
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub SaveDocument()
        Try

            ' Nothing is saved for a posted document, for a user without rights, or while the
            ' document has no lines, even if the header or explanation changed.
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            'CHECK RIGHTS
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            'EXIT IF NO DATA IN DATAGRIDVIEW
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' Open edits in bound controls are committed to their rows before HasChanges is
            ' checked.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()

            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                ' Header, lines and then explanation are written, and the success message appears
                ' only when at least one dataset had changes.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub StartingNumber()
        Try
            'Add record if status allow and display screen for selection
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            ' The starting-number picker is limited to this form's document type.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = DialogResult.OK Then
                ' The chosen number is shown and kept in StartingNumber_iddoc_num, which
                ' AddNewDocument later passes to the unused-number picker. A new document is also
                ' created from it right away through AddNewDocument_Auto.
                Me.TextBoxStartingNumber.Text = CStr(fSelectStartingNumber.doc_num_return)
                StartingNumber_iddoc_num = CStr(fSelectStartingNumber.iddoc_num_return)
                AddNewDocument_Auto(StartingNumber_iddoc_num, Me.TextBoxStartingNumber.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub AddNewDocument()

        Dim iddoc_num As String = Nothing
        Dim doc_num As String = Nothing

        ' The header row is created before Try so that the Catch can take it back out of the table
        ' after a failure.
        Dim r = myDataSetTran.Tables(0).NewRow

        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' A starting number must have been chosen before a document can be added this way.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            'REFRESH DOC DATE
            DateTimePickerDocDate.Value = gsSystemDate

            ' The unused-number picker is limited to this document type and starts its search from
            ' the stored starting number.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

                ' The header gets the project, number, user, type and the system date, with every
                ' flag false; date_created comes from the server clock through GetServerDate.
                r("idproject") = ProjectID
                r("iddoc_num") = iddoc_num
                r("idusers") = gsUserID
                r("iddoc_type") = DocType_ID
                r("doc_date") = DateTimePickerDocDate.Value
                r("cancelled") = False
                r("posted") = False
                r("date_created") = GetServerDate()
                r("update_tag") = False

                r("summary") = False
                r("reprint") = False

                myDataSetTran.Tables(0).Rows.Add(r)
                myBindingSourceTran.EndEdit()
                ' Saving the header first gives it an idtran in the database, which GetLastID
                ' reads back.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                Dim newIdTran As String = GetLastID()

                'ADD USED
                Dim ur = myDataSetDocNumUsed.Tables(0).NewRow

                ur("iddoc_num") = iddoc_num
                ur("doc_num") = doc_num
                ur("idproject") = ProjectID
                ur("iddoc_type") = DocType_ID
                ur("used") = True
                myDataSetDocNumUsed.Tables(0).Rows.Add(ur)

                ' Moving the used-number list to the new entry changes TextBoxDocNumID, whose
                ' TextChanged handler loads the new header and sets IDTran. AddTrandetItem depends
                ' on that, because it adds nothing while IDTran is 0.
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus()

                AddTrandetItem()

            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' On failure the new header row is taken out of the local table, so a later save does
            ' not write it.
            myDataSetTran.Tables(0).Rows.Remove(r)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            ' Clearing the tables makes Fill create a fresh "trandet" table at index 0. Because
            ' the table object changes, the binding source, the grid and the navigator are pointed
            ' at it again on every call.
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub FillData_Explanation(ByVal id As Integer)
        Try
            ' Same reload pattern for the explanation. TextBoxExplanation stays bound to
            ' myBindingSourceExp, so it follows the new table.
            myDataSetExp.Tables.Clear()
            myAdapterExp.SelectCommand.Parameters("@idtran").Value = id
            myAdapterExp.Fill(myDataSetExp, "explanation")
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub FillData_Tran()
        Try
            Dim doc_num_id As String = Nothing

            ' The header is looked up by the iddoc_num at the used-number list's position; with an
            ' empty list or no position, the parameter receives Nothing.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    doc_num_id = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If
            myDataSetTran.Tables.Clear()
            ' Project and document type are converted to Integer for the query parameters.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = doc_num_id
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally resets the cursor whether or not the fill succeeded.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)

        ' An empty or Nothing id returns at once; otherwise only the totals are refreshed.
        If idcheck_in = Nothing Then Exit Sub

        RefreshTotals()

    End Sub

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Creates the transaction header, records the document number as used, then adds a detail
    ''' item. If an exception occurs, the header row is removed from the local table.
    ''' </summary>
    Private Sub AddNewDocument_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        Dim drTran As DataRow = myDataSetTran.Tables(0).NewRow
        Dim drDocnumUsed As DataRow

        Try
            ' The empty Then branch lets admins and AddRight users go on, and everyone else
            ' leaves.
            If gbAdminStatus = True Or AddRight Then
            Else
                Exit Sub
            End If
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim docnum As String
            Dim iddocnum As String

            ' Here the number comes from the caller, not from the unused-number picker that
            ' AddNewDocument uses.
            iddocnum = iddoc_num_pass
            docnum = doc_num_pass

            'Fill the necessary Fields:
            drTran("idproject") = ProjectID
            drTran("iddoc_num") = iddocnum
            drTran("idusers") = gsUserID
            drTran("iddoc_type") = DocType_ID
            ' Dated as Add New dates a new document: the system date.
            drTran("doc_date") = gsSystemDate
            drTran("cancelled") = False
            drTran("posted") = False
            drTran("date_created") = GetServerDate()
            drTran("update_tag") = False
            drTran("summary") = False
            drTran("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(drTran)
            myBindingSourceTran.EndEdit()
            ' The header is saved before the used-number entry is added, so the header exists in
            ' the database when the navigator moves to it.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim newIdTran As String

            newIdTran = GetLastID()

            'Update DocNumberUsed 
            drDocnumUsed = myDataSetDocNumUsed.Tables(0).NewRow

            drDocnumUsed("iddoc_num") = iddocnum
            drDocnumUsed("doc_num") = docnum
            drDocnumUsed("idproject") = ProjectID
            drDocnumUsed("iddoc_type") = DocType_ID
            drDocnumUsed("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(drDocnumUsed)
            ' MoveLast changes TextBoxDocNumID, which loads the new header and sets IDTran before
            ' AddTrandetItem needs it.
            myBindingSourceDocNumUsed.MoveLast()

            ' DocumentUsed receives the number's id after the local used entry is in place.
            DocumentUsed(iddocnum)

            AddTrandetItem()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            myDataSetTran.Tables(0).Rows.Remove(drTran)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub FillData_Users()
        Try
            myDataSetUsers.Tables.Clear()
            myAdapterUsers.Fill(myDataSetUsers, "Users")
            myBindingSourceUsers.DataSource = myDataSetUsers.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub Item_Explanation()
        ' The dialog needs a current grid row. It receives that line's references, codes, names
        ' and amounts, with & "" turning DBNull cells into empty strings.
        If dgvTranDet.RowCount = 0 Then Exit Sub
        Dim row_active As DataGridViewRow
        row_active = dgvTranDet.CurrentRow
        ' The item number is the zero-based grid row index.
        fItemExplanation.item_number_pass = row_active.Index
        fItemExplanation.loan_ref_pass = row_active.Cells("doc_num_loan").Value & ""
        fItemExplanation.account_ref_pass = row_active.Cells("doc_num_ar").Value & ""
        fItemExplanation.client_code_pass = row_active.Cells("client_code").Value & ""
        fItemExplanation.client_name_pass = row_active.Cells("account_name").Value & ""
        fItemExplanation.gl4_code_pass = row_active.Cells("gl4_code").Value & ""
        fItemExplanation.gl4_name_pass = row_active.Cells("gl4_name").Value & ""
        fItemExplanation.debit_pass = row_active.Cells("debit").Value & ""
        fItemExplanation.credit_pass = row_active.Cells("credit").Value & ""
        ' idtrandet is passed as it is, so an unsaved line hands over DBNull.
        fItemExplanation.idtrandet_pass = row_active.Cells("idtrandet").Value
        fItemExplanation.ShowDialog()
        row_active = Nothing
    End Sub

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' These keys reach this handler from a focused child control only when the form's KeyPreview
    ''' is on.
    ''' </summary>
    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' With no starting number yet, StartingNumber runs first, and it creates a
                ' document itself through AddNewDocument_Auto when a number is chosen.
                ' AddNewDocument then asks for an unused number.
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument() 'auto add new document
                End If
            Case Keys.F1 'Helps
                F1Help()
            Case Keys.F3 'Explanation
                Item_Explanation()
            Case Keys.F5 'Save Posted
                PostTran()
            Case Keys.F6 'Cancelled Save
                CancelTran()
            Case Keys.F8 'Print Check 
                ButtonPrintDocCustom.PerformClick()
            Case Keys.F9
                UpdateLoanNewRelease()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            ' Tab switches focus between the grid and the explanation button instead of following
            ' the form's tab order.
            Case Keys.Tab
                If dgvTranDet.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                e.SuppressKeyPress = True 'Optional to kill the sound
            Case Keys.F12 'additem
                AddTrandetItem()
                dgvTranDet.Focus()
            Case Keys.F2 'Starting Number
                ButtonStartingNumber.PerformClick()
            Case Keys.F7 '7- Set Date
                ButtonSetDate.PerformClick()
        End Select

        ' Ctrl+S saves through the Save button, and Ctrl+T jumps to the grid.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            dgvTranDet.Focus()
        End If
    End Sub 'KEYBOARD SHORTCUTS

    ' (as in frmTranJournalVoucher)
    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' AddRight is read once when the form loads, under the "TRANSACTION-JOURNAL VOUCHER"
        ' right, and each rights guard in this form tests it together with gbAdminStatus.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-JOURNAL VOUCHER")
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
            ' The document type id is looked up by the name "DM/CM" and used by the pickers, the
            ' header query and new headers.
            DocType_ID = GetDocTypeID("DM/CM")

            ' All adapters are built before any Fill, because the FillData routines set parameters
            ' on their SelectCommand. The header and line selects get a 600-second timeout.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterTran.SelectCommand.CommandTimeout = 600
            myAdapterTranDet.SelectCommand.CommandTimeout = 600
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            ' The used-number list and the current document are loaded before the controls are
            ' bound.
            FillData_DocNumUsed()
            RefreshData()

            DateTimePickerDocDate.Value = gsSystemDate

            ' Controls bind to binding sources, not tables, so later FillData calls that swap a
            ' source's DataSource keep these bindings valid. Binding TextBoxDocNumID sets its text
            ' from the current number, which can fire TextChanged and load that document.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            CheckBoxSummary.DataBindings.Add("Checked", myBindingSourceTran, "summary")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            TextBoxDateCreated.DataBindings.Add("Text", myBindingSourceTran, "date_created")
            TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")

            ' The lock state is applied once the bound Posted box holds the header's value.
            UpdateReadOnlyStatus()
            ButtonStartingNumber.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
    ' (as in frmTranJournalVoucher)
    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()

            ' Used entries of this project are requested, and the navigator walks this list.
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True

            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")

            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' The list opens at its last entry.
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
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
            ' A loan reference can be set on any line except one holding a check; unlike with the
            ' GL and account pickers, an existing reference does not stop it.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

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
                ' rowcount is the index of the last grid row, compared later with the binding
                ' position to decide whether the found id is written back into the line.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    ' An account reference on this line is unlinked in trandet_account first,
                    ' because the line now points at the loan instead.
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
                    ' The line's amounts are reset to 0, and the amount is typed afterwards in the
                    ' credit cell.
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

                    ' The found id is stored back into the line only when the current line is the
                    ' grid's last row.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ' The loan's GL decides the interest and service fee accounts; an empty code means
                ' the loan has none, and that extra line is skipped.
                ArrayIntSerItem = GetLoanInterest_ServiceFee(gl4)

                '***********************************************************************
                '* ADD INTEREST ITEM IF CURRENT LOAN HAS INTEREST
                '***********************************************************************
                If ArrayIntSerItem.Interest_code <> "" Then
                    ' Each extra line copies the loan reference and client, takes its own GL and
                    ' starts at 0/0. It is saved at once and then linked to the same loan through
                    ' the id GetLastID reads back. A loan with both accounts thus yields three
                    ' lines: principal, interest and service fee, all tied to one loan.
                    Dim interestrow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    With interestrow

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
                        ' currrow moves to the newly saved last row so that its idtrandet can be
                        ' set to the id just read.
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
                    ' The service fee line follows the same save-then-link steps as the interest
                    ' line, after it.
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

        ' A GL can be chosen only on a blank line. The exits below cover missing rights, no
        ' document, a posted document, no lines, a check, an account or loan reference, or a GL
        ' already set.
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

                ' The row at the binding position is the one shown as the grid's current row.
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

                ' Both references are cleared and the chosen GL is written into the bound row.
                With myCurrentRow
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                End With

                ' The first Update inserts a new line. GetLastID then supplies its idtrandet,
                ' and the second Update writes the row again with that key stored in it.
                Dim isNewLine As Boolean = IsDBNull(myCurrentRow("idtrandet"))
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                With myCurrentRow
                    If isNewLine Then .Item("idtrandet") = GetLastID()
                End With

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myCurrentRow = Nothing

                ' Focus moves to the debit cell, while the account and loan pickers move it to
                ' credit.
                dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ButtonPrintDocCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDocCustom.Click
        ' Printing needs admin status or AddRight and at least one line; the client printed is the
        ' first line's.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomJV.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomJV.doc_date_pass = DateTimePickerDocDate.Text

        Dim explanation As String = TextBoxExplanation.Text
        fPrintingCustomJV.explanation_pass = explanation

        Dim client_code As String
        client_code = dgvTranDet.Rows(0).Cells.Item("client_code").Value & ""

        Dim account_name As String
        account_name = dgvTranDet.Rows(0).Cells.Item("account_name").Value & ""

        fPrintingCustomJV.client_code_pass = client_code
        fPrintingCustomJV.account_name_pass = account_name

        Dim amount_in_words As String
        ' The displayed total, for example "1,234.50", is parsed back with CDbl to 1234.5 and
        ' spelled "One Thousand Two Hundred Thirty Four and 50/100 Pesos".
        amount_in_words = SpellNumber(CStr(CDbl(TextBoxTotalCredit.Text)))
        fPrintingCustomJV.amount_in_words_pass = amount_in_words

        fPrintingCustomJV.idtran_pass = IDTran
        ' The entered-by name comes from the header's user_name binding.
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        ' The grid object itself goes to the printing form, which reads the lines from it.
        fPrintingCustomJV.dgvTrandet_pass = dgvTranDet

        fPrintingCustomJV.ShowDialog()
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
                ' An unsaved line has no idtrandet to unlink, so it is left alone; a line with
                ' neither reference returns as well.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                ' Each link row is deleted first and its cell cleared after; one Update at the end
                ' saves the cleared references.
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

        ' Str always writes the decimal point as a period, and Trim drops the leading space it
        ' adds to positive numbers.
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        ' For example "25000.75" splits into the integer part "25000" and cents "75"; "0.5" gives
        ' an empty integer part and cents "50".
        If DecimalPlace > 0 Then
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        ' Groups come from the right: "000" adds nothing, then "25" gives "Twenty Five" with "
        ' Thousand ". So 25000.75 reads "Twenty Five Thousand" followed by " and 75/100 Pesos".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        ' An amount under one peso spells "No"; for example 0.5 gives "No and 50/100 Pesos".
        Select Case Dollars
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        ' A whole amount ends in " Pesos Only", so 300 gives "Three Hundred " followed by " Pesos
        ' Only".
        Select Case Cents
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
        ' "0", "00" or "000" gives an empty string, so a zero group adds no scale word.
        If Val(MyNumber) = 0 Then Return ""
        ' Padding to three digits turns "25" into "025", so positions 1 to 3 are hundreds, tens
        ' and units.
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' "025" has tens digit 2, so GetTens("25") gives "Twenty Five"; "305" has tens digit 0
            ' and spells "Three Hundred Five".
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A pair starting with 1 maps to a word from Ten to Nineteen; for example "19" gives
        ' "Nineteen".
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
            ' Otherwise the tens word, with its trailing space, and the units word are joined:
            ' "25" gives "Twenty Five".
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
        ' Digits 1 to 9 map to words; "0" or an empty string gives an empty string.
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

End Class
