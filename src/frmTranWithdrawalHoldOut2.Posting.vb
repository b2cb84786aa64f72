' Runs the post, unpost, cancel, create, save and GL re-coding actions of the withdrawal form,
' writing through the data adapters for the header (Tran), detail (TranDet) and Exp tables.
' Posting drops zero detail lines, replaces any revolving fund line with one credit line equal to
' debits less credits, saves all three tables, then refreshes the balances and writes an audit
' entry. CheckBoxPosted and CheckBoxCancelled hold the document status: SaveDocument, UpdateGL and
' CancelTran check them, and UpdateReadOnlyStatus must run after either changes so the grid locks
' or unlocks. New headers are inserted first, their id read back through GetLastID, and their
' document number then marked used.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranWithdrawalHoldOut2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both unposting and posting run here, chosen by the current state of CheckBoxPosted; each
    ''' path saves with the adapters before it touches the screen or the audit trail.
    ''' </summary>
    Private Sub PostTran()
        Dim infoGL As GL_INFO
        Dim idgl4 As Integer
        Dim debit, credit, balance As Double
        Dim rowTrandet, rowsGL() As DataRow
        Dim idtrandet As String
        Dim rowcount As Integer
        Dim i As Integer
        Dim currentRowIndex As Integer

        Dim account_register_balance As Double

        Try
            ' Users without admin status or AddRight leave at once, with nothing changed and no
            ' message.
            If Not (gbAdminStatus Or AddRight) Then Exit Try

            If CheckBoxPosted.Checked = True Then
                'UnPost document. This is the part where you reverse EFFECTS

                'Must be an admin
                If gbAdminStatus = False Then Exit Try
                'Compare System Date & Doc Date. Allowed if System Date <> DateTimePickerDocDate.Value
                If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
                    ' Compare_SystemDate_DocDate decides from the document date alone; on False
                    ' the document stays posted.
                    MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                    Exit Try
                End If
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' Only the header flag is cleared and saved, so the revolving fund credit line
                    ' added on posting stays among the details.
                    CheckBoxPosted.Checked = False
                    'Save
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    ' Reopens the debit and credit columns for users with rights, now that the
                    ' flag is false.
                    UpdateReadOnlyStatus()

                    ' The audit text is the reference and date joined with " / ", e.g. "#" and the
                    ' document number, then the date as year, short month name and day.
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date

                    Add_Audit_Trail(audit_activity, "WD", audit_str)
                End If

                ' Leaves the Try whether or not the user confirmed, so the posting code below
                ' never runs in the same call.
                Exit Try
            End If
            'Code below is for Post Document

            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                ' GoTo end_try lands inside the Try block, so the Finally part still restores the
                ' cursor and grid focus.
                GoTo end_try
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                GoTo end_try
            End If

            rowcount = 0

            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                ' DoEvents lets the wait cursor repaint before the database calls begin.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                'PATCH: Delete zero trandet item
                rowsGL = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                ' Each zero line is found in the binding source by its idtrandet and removed; a
                ' row the binding source cannot find is skipped. The deletes are saved before
                ' anything else, so they persist even if a later step fails.
                If rowsGL.Count > 0 Then
                    For i = 0 To rowsGL.Count - 1
                        idtrandet = rowsGL(i)("idtrandet")
                        currentRowIndex = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                        If currentRowIndex >= 0 Then
                            myBindingSourceTranDet.RemoveAt(currentRowIndex)
                        End If
                    Next
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                ' Removing the zero lines can empty the details, in which case there is nothing
                ' left to balance.
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                    MsgBox("Nothing to Post", MsgBoxStyle.Exclamation, Me.Text)
                    GoTo end_try
                End If

                infoGL = GetRevolvingFund()
                ' Find returns the binding source position of the first line on the revolving fund
                ' GL, or -1 if none; only that one line is removed and saved.
                idgl4 = myBindingSourceTranDet.Find("idgl4", infoGL.idgl4)

                'PATCH: Delete GL of RF. Add new with amount
                If idgl4 >= 0 Then
                    myBindingSourceTranDet.Position = idgl4
                    myBindingSourceTranDet.RemoveCurrent()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                balance = 0
                debit = 0
                credit = 0

                ' The sums cover the lines left after both removals and are rounded to 2 decimals
                ' before the checks below.
                debit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                credit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                If debit = 0 And credit = 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    GoTo end_try
                End If

                ' For example, debits of 1,500.00 and credits of 200.00 give 1,300.00, the credit
                ' the revolving fund line will carry.
                balance = Math.Round(debit - credit, 2)

                ' Only a negative balance is rejected; a balance of exactly zero passes, and the
                ' added line then carries a credit of 0.
                If balance < 0 Then
                    MsgBox("Withdrawal must be greater than zero.", MsgBoxStyle.Information, Me.Text)
                    GoTo end_try
                End If

                ' The new line credits the revolving fund so that after it is added total debits
                ' equal total credits.
                rowTrandet = myDataSetTranDet.Tables(0).NewRow

                rowTrandet("idtran") = IDTran
                rowTrandet("idgl4") = infoGL.idgl4
                rowTrandet("gl4_code") = infoGL.gl4_code
                rowTrandet("gl4_name") = infoGL.gl4_name
                rowTrandet("debit") = 0
                rowTrandet("credit") = balance
                myDataSetTranDet.Tables(0).Rows.Add(rowTrandet)
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' GetLastID supplies the id of the row just inserted by the Update above.
                idtrandet = GetLastID()

                myBindingSourceTranDet.MoveLast()

                ' The binding source position is used as a table row index, so this writes to the
                ' new row only while the binding source order matches the table order.
                myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = idtrandet

                ' The header is saved with posted set only after the balancing line is in, so a
                ' failure above leaves it unposted.
                CheckBoxPosted.Checked = True

                'Save
                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceExp.EndEdit()

                ' Header first, then details, then Exp, in the same order as SaveDocument and
                ' CancelTran.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                'Dont refresh datagridview details. No need.
                '===================================================================================================
                RefreshTotals()

                UpdateReadOnlyStatus()

                'Update booklet ending balance
                account_register_balance = 0

                ' The balance is read for the account chosen in fSelectAccountRegister, so it
                ' reflects the withdrawal just posted.
                account_register_balance = Get_Client_Account_Balance(fSelectAccountRegister.idaccount_register_return)
                LabelBalance.Text = FormatNumber(account_register_balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                ' Available balance is the account balance less both holds, never below zero, as on
                ' account selection. For example, 5,000.00 less 1,000.00 on hold leaves 4,000.00.
                available_balance = Math.Round(account_register_balance - (hold_out_amount + individual_hold_out_amount), 2)
                If available_balance < 0 Then available_balance = 0
                LabelAvailableBalance.Text = FormatNumber(available_balance, 2, TriState.True, TriState.True, TriState.UseDefault)

                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "POSTED"
                audit_str = audit_reference & " / " & audit_doc_date

                Add_Audit_Trail(audit_activity, "WD", audit_str)

                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)
            End If

' Target of every GoTo end_try; the Catch and Finally below still apply.
end_try:
        Catch ex As Exception
            ' Any error is only shown; updates already sent, such as the removed zero lines or
            ' revolving fund line, are not rolled back.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        ' A click toggles the document between posted and unposted through PostTran.
        PostTran()
    End Sub

    ''' <summary>
    ''' Posted documents lock the debit, credit and check_in columns, the explanation and the date
    ''' button. Unposted ones unlock debit and credit only for admins or users with AddRight;
    ''' check_in is never unlocked here, and the explanation stays editable only when it already has
    ''' text.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                TextBoxExplanation.BackColor = Color.White
                ButtonSetDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.DimGray
                If (gbAdminStatus = True Or AddRight = True) Then
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False
                Else
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                End If

                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If
                ButtonSetDate.Enabled = True
            End If

            ' The cancelled colour is set in both branches, so it also follows un-cancelling.
            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.DimGray
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxCancelled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ''' <summary>
    ''' The date check runs before the admin check, so non-admins still see its message. A document
    ''' that is posted but not cancelled is left alone, so only unposted documents can be cancelled,
    ''' and cancelled ones un-cancelled.
    ''' </summary>
    Private Sub CancelTran()
        'Compare System Date & Doc Date. Allowed if System Date <> DateTimePickerDocDate.Value
        If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        'Must be an admin
        If gbAdminStatus = False Then Exit Sub

        'Exit sub if document is posted and not cancelled
        If CheckBoxPosted.Checked = True And CheckBoxCancelled.Checked = False Then Exit Sub

        'No ID_TRAN means no document opened
        If IDTran = 0 Then Exit Sub

        Try
            If CheckBoxCancelled.Checked = True Then
                'UNCANCEL DOCUMENT
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' Only the cancelled flag is cleared; posted, set when cancelling, stays true,
                    ' so the details remain locked.
                    CheckBoxCancelled.Checked = False
                    'Save
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
            Else
                'CANCEL DOCUMENT
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' DoEvents lets the wait cursor show before the three saves.
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    ' Setting posted locks the details through UpdateReadOnlyStatus. It also
                    ' blocks SaveDocument and UpdateGL from changing this document; CancelTran can
                    ' then only un-cancel it.
                    CheckBoxPosted.Checked = True   'To disallow editing of Details

                    'Save
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()

                    ' Header, details and Exp are all saved so pending grid edits are kept with
                    ' the cancelled document.
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    'NO need to RefreshtranDet and REmove DocNumUsed 
                    '================================================
                    RefreshTotals()

                    'Update readonly status
                    UpdateReadOnlyStatus()
                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The header row is created before the Try so the Catch can remove it. A starting number must
    ''' be chosen first; an unused number is then picked from fSelectDocumentUnused, the header is
    ''' inserted, the number is recorded as used, and the revolving fund line is added through
    ''' AddTrandetItem.
    ''' </summary>
    Private Sub AddNewDocument()
        '==========================
        'Allow Add if AddRight = True or gbAdminstatus = True

        Dim rowTran As DataRow
        'dont change location of this row below
        rowTran = myDataSetTran.Tables(0).NewRow

        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Try

            'Check if Starting Number is empty
            If TextBoxStartingNumber.Text = "" Then
                ' StartingNumber_iddoc_num, passed to the search dialog below, is only set once a
                ' starting number is chosen.
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Try
            End If

            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Try
            End If

            ' A new document always starts on the system date, not the server date used for
            ' date_created.
            DateTimePickerDocDate.Value = gsSystemDate


            rowTran("idproject") = ProjectID
            rowTran("iddoc_num") = iddoc_num
            rowTran("idusers") = gsUserID
            rowTran("iddoc_type") = DocType_ID
            rowTran("doc_date") = DateTimePickerDocDate.Value
            rowTran("cancelled") = False
            rowTran("posted") = False
            rowTran("date_created") = GetServerDate()
            rowTran("update_tag") = False
            rowTran("summary") = False
            rowTran("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(rowTran)
            myBindingSourceTran.EndEdit()
            ' The header is saved at once, before its number is marked used or its revolving fund
            ' line is added.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim newIdTran As String = GetLastID()

            'Add item to myDataSetDocNumUsed
            Dim rowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
            rowDocNumUsed("iddoc_num") = iddoc_num
            rowDocNumUsed("doc_num") = doc_num
            rowDocNumUsed("idproject") = ProjectID
            rowDocNumUsed("iddoc_type") = DocType_ID
            rowDocNumUsed("used") = True
            ' The used-number row is added in memory and made current with MoveLast.
            myDataSetDocNumUsed.Tables(0).Rows.Add(rowDocNumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            'Change state of StartingNumber to USED
            DocumentUsed(iddoc_num)

            '==================================
            'Add GL of REVOLVING FUND
            AddTrandetItem()

            'Clear Header Information
            Clear_Header()

            dgvTranDet.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Only a header row not yet saved is removed from memory. A header already inserted
            ' by the update above stays, in memory and in the database.
            If rowTran.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(rowTran)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Does the same work as AddNewDocument, but takes the document number from the caller and
    ''' skips both the starting-number check and the number dialog.
    ''' </summary>
    Private Sub AddNewDocument_NoForm(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        '==========================
        'Allow Add if AddRight = True or gbAdminstatus = True

        Dim rowTran As DataRow
        'dont change location of this row below
        rowTran = myDataSetTran.Tables(0).NewRow

        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Try

            Dim iddoc_num As String = iddoc_num_pass
            Dim doc_num As String = doc_num_pass

            DateTimePickerDocDate.Value = gsSystemDate


            rowTran("idproject") = ProjectID
            rowTran("iddoc_num") = iddoc_num
            rowTran("idusers") = gsUserID
            rowTran("iddoc_type") = DocType_ID
            rowTran("doc_date") = DateTimePickerDocDate.Value
            rowTran("cancelled") = False
            rowTran("posted") = False
            rowTran("date_created") = GetServerDate()
            rowTran("update_tag") = False
            rowTran("summary") = False
            rowTran("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(rowTran)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim newIdTran As String = GetLastID()

            'Add item to myDataSetDocNumUsed
            Dim rowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
            rowDocNumUsed("iddoc_num") = iddoc_num
            rowDocNumUsed("doc_num") = doc_num
            rowDocNumUsed("idproject") = ProjectID
            rowDocNumUsed("iddoc_type") = DocType_ID
            rowDocNumUsed("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(rowDocNumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            'Change state of StartingNumber to USED
            DocumentUsed(iddoc_num)

            '==================================
            'Add GL of REVOLVING FUND
            AddTrandetItem()

            'Clear Header Information
            Clear_Header()

            dgvTranDet.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
            If rowTran.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(rowTran)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves only an unposted document with at least one detail line, for admins or users with
    ''' AddRight.
    ''' </summary>
    Private Sub SaveDocument()
        '=====================================
        'Allow Save if AddRight = True or gbAdminstatus = True

        Try
            If CheckBoxPosted.Checked = True Then Exit Try
            If Not (gbAdminStatus Or AddRight) Then Exit Try

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Try
            End If

            ' EndEdit pushes pending grid and field edits into the tables first, so HasChanges
            ' below sees them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            ' All three tables are saved if any one has changes; "Save successful." shows only
            ' when something changed.
            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Choosing a starting number stores it for later AddNewDocument calls and also creates a new
    ''' document from it straight away.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            'Only Admin or users with Add right can select starting number
            If Not (gbAdminStatus Or AddRight) Then Exit Try

            'Selecting Starting_number

            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                ' StartingNumber_iddoc_num is what AddNewDocument later passes to
                ' fSelectDocumentUnused as its search start.
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

                ' This runs only when a starting number is chosen in the dialog.
                AddNewDocument_NoForm(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the GL of the current detail line on an open, unposted document. Lines linked to a
    ''' check are skipped; any loan or account link on the line is deleted and its client fields
    ''' cleared before the chosen GL is written and saved.
    ''' </summary>
    Private Sub UpdateGL()

        Dim row As DataRow

        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Try

            If IDTran = 0 Then Exit Try

            If CheckBoxPosted.Checked = True Then
                Exit Try
            End If


            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Try
            End If

            ' The binding source position is used as a table row index here, so the current line
            ' is found correctly only while both orders match.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then
                Exit Try
            End If

            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                row = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                'Delete loan ; account
                If IsDBNull(row("doc_num_loan")) = False Then
                    ' The linked loan record is deleted by the line's idtrandet before the link
                    ' field is cleared.
                    TrandetLoanDelete(row("idtrandet"))
                    row("doc_num_loan") = Nothing
                End If

                If IsDBNull(row("doc_num_ar")) = False Then
                    TrandetAccountDelete(row("idtrandet"))
                    row("doc_num_loan") = Nothing
                End If

                row("idtran") = IDTran

                row("doc_num_ar") = Nothing
                row("doc_num_loan") = Nothing

                row("idgl4") = fSelectGL.Idgl4_return
                ' The client is cleared because a plain GL line carries no client or account.
                row("idclient") = DBNull.Value
                row("client_code") = Nothing
                row("account_name") = Nothing
                row("gl4_code") = fSelectGL.gl4_code_return
                row("gl4_name") = fSelectGL.gl4_name_return

                myBindingSourceTranDet.EndEdit()
                ' The row is saved; a newly inserted row is given the id from the last insert, and
                ' then saved again.
                Dim wasAdded As Boolean = (row.RowState = DataRowState.Added)
                ' Update accepts the changes, so an added row reads as Unchanged afterwards; this
                ' is why its state is captured first.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                'added 20Aug2012
                If wasAdded Then row("idtrandet") = GetLastID()

                myBindingSourceTranDet.EndEdit()
                ' Writing the id marks the row Modified, and this second Update sends that change.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                row = Nothing

                'set next focus
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateGL()
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ''' <summary>
    ''' Opens an existing document by making its used-number row current; when that number is not
    ''' yet loaded, a row for it is added in memory only and made current.
    ''' </summary>
    Private Sub SearchDocument()
        Dim rowDocNumUsed As DataRow
        Dim row_position As Integer
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                row_position = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If row_position < 0 Then
                    rowDocNumUsed = myDataSetDocNumUsed.Tables(0).NewRow
                    rowDocNumUsed("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    rowDocNumUsed("doc_num") = fSelectDocumentUsed.doc_num_return
                    rowDocNumUsed("idproject") = ProjectID
                    rowDocNumUsed("iddoc_type") = DocType_ID
                    rowDocNumUsed("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(rowDocNumUsed)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = row_position
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Like with "*" matches any message containing the word, e.g. a message naming a
            ' column maps to the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ButtonRFCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRFCode.Click

        'Only admin can access transaction interface
        If gbAdminStatus = False Then Exit Sub

        Try
            'WDInterface
            fWDInterface.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
