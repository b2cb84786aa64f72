' Creates, saves, posts, unposts, cancels and un-cancels a cash disbursement document held in four
' data sets: header, detail lines, checks and expenses. Each data set is written to MySQL through
' its own adapter after its binding source's EndEdit. Posting checks rights, period locks and that
' detail debits minus credits equal the check total. It then adds one credit line per check so the
' document balances, sets or clears the loan release, marks the header posted and writes an audit
' entry. Cancelling also marks the document posted, after which UpdateReadOnlyStatus locks the
' grids. AddNewDocument needs the starting number chosen through StartingNumber before it can draw
' a document number.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashDisbursementCheck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in both directions: an already posted document is offered for unposting, otherwise the
    ''' document goes through the posting checks in order and is posted. Every exit, including the
    ''' early ones, passes through the Finally block.
    ''' </summary>
    Private Sub PostTran()
        Try
            ' Users with neither admin status nor the add right can neither post nor unpost.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If CheckBoxPosted.Checked = True Then
                ' Unposting is for admins only, and outside initial mode a locked period for the
                ' document date stops it before the prompt.
                If gbAdminStatus = False Then Exit Sub
                If gbInitial_Mode = False Then
                    If TransactionLock(DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If

                If MsgBox("Do you want to UNPOST this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False

                    ' Unposting saves only the header. Detail lines, including the check credit
                    ' lines added when the document was posted, are left as they are.
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    'UDF
                    UpdateReadOnlyStatus()

                    ' The audit text is "#", the document number, " / " and the document date in
                    ' yyyy-MM-dd form, filed under "CV"; the same layout is used for POSTED,
                    ' CANCEL and UN-CANCEL.
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "CV", audit_str)
                End If
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub

            If gbInitial_Mode = False Then
                ' Posting checks the lock through TransactionLock_AddPost, while unposting above
                ' uses TransactionLock.
                If TransactionLock_AddPost(DateTimePickerDocDate.Value) = True Then
                    Exit Sub
                End If
            End If

            ' IDTran 0 means no header has been saved yet, so there is nothing to post.
            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            Else
                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If

            ' Pending line edits are saved first so that new lines are stored before the count
            ' below, which only counts rows whose idtrandet is above zero.
            If myDataSetTranDet.HasChanges = True Then
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

            Dim row_count As Integer = 0

            row_count = myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0")
            If IsDBNull(row_count) = True Or row_count = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' Lines with both debit and credit at zero are dropped. A line never saved (null
            ' idtrandet) is deleted from the table; a saved line is removed through the binding
            ' source. Either removal reaches the database on the next adapter Update of the detail
            ' table.
            Dim rowsDebit As DataRow() = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
            If rowsDebit.Count > 0 Then
                Dim y As Integer
                For y = 0 To rowsDebit.Count - 1
                    If IsDBNull(rowsDebit(y)("idtrandet")) = True Then
                        rowsDebit(y).Delete()
                        Continue For
                    End If
                    Dim idtrandet As String = rowsDebit(y)("idtrandet")
                    Dim n As Integer = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                    If n >= 0 Then
                        myBindingSourceTranDet.RemoveAt(n)
                    End If
                Next
            End If

            'Check if Balance
            Dim TotalDebit As Double = 0
            Dim TotalCreditCheckAmount As Double = 0
            Dim TotalDebitCheckAmount As Double = 0
            Dim TotalCreditItemDebitAmount As Double = 0

            ' Debits minus credits of the existing lines is the amount the checks must cover.
            ' Example: debits 1500.00 and credits 200.00 give 1300.00, which checks of 800.00 and
            ' 500.00 match.
            TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
            TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
            TotalDebitCheckAmount = Math.Round(TotalDebit - TotalCreditItemDebitAmount, 2)

            ' When the difference is zero or negative, the check total stays 0, so the test passes
            ' only when it is exactly zero. Debits 300 and credits 300 pass and add no check
            ' lines; debits 250 and credits 300 give -50 and fail.
            If TotalDebitCheckAmount > 0 Then
                Dim x As Integer
                For x = 0 To myDataSetCheck.Tables(0).Rows.Count - 1
                    TotalCreditCheckAmount = TotalCreditCheckAmount + Math.Round(myDataSetCheck.Tables(0).Rows(x)("check_amount"), 2)
                Next
            End If

            If TotalDebitCheckAmount <> Math.Round(TotalCreditCheckAmount, 2) Then
                MsgBox("Not Balanced.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            ' The totals are computed again after confirmation, and the check credit lines are
            ' built only when checks must cover a positive amount.
            If MsgBox("Do you want to POST this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                MDIParent1.StatusInitial.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                TotalDebitCheckAmount = Math.Round(TotalDebit - TotalCreditItemDebitAmount, 2)

                If TotalDebitCheckAmount > 0 Then
                    Dim DtblCheck As DataTable
                    DtblCheck = myDataSetCheck.Tables(0)

                    Dim x As Integer
                    Dim idgl4 As String

                    Dim GL_INFO As GL_INFO

                    Dim row As DataRow

                    TotalCreditCheckAmount = 0

                    ' Each check row becomes one credit line with the check's GL account, the code
                    ' and name from GetGLCodeName, and its amount rounded to cents. Each line is
                    ' saved to the database as soon as it is added.
                    For x = 0 To DtblCheck.Rows.Count - 1
                        idgl4 = DtblCheck.Rows(x)("idgl4")
                        TotalCreditCheckAmount = Math.Round(DtblCheck.Rows(x)("check_amount"), 2)

                        GL_INFO = Nothing
                        GL_INFO = GetGLCodeName(idgl4)

                        row = myDataSetTranDet.Tables(0).NewRow
                        row("idtran") = IDTran
                        row("idgl4") = idgl4
                        row("gl4_code") = GL_INFO.gl4_code
                        row("gl4_name") = GL_INFO.gl4_name
                        row("debit") = 0
                        row("credit") = TotalCreditCheckAmount
                        myDataSetTranDet.Tables(0).Rows.Add(row)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        ' The new line is last in the binding source. Its position is used as the
                        ' table row index to store the value from GetLastID in idtrandet.
                        myBindingSourceTranDet.MoveLast()
                        myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = GetLastID()
                    Next
                End If

                ' With the check lines added, debits and credits must now agree, e.g. 1500.00
                ' against 200.00 + 800.00 + 500.00.
                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                If TotalDebit <> TotalCreditItemDebitAmount Then
                    MsgBox("Not Balanced.", MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If

                'loan release set
                'check loan released
                Dim idloan_str As String = ""

                ' A cancelled document has every grid debit and credit zeroed and its loan release
                ' unset; otherwise the loan release is set. Only the first detail row's idloan is
                ' read, and a null value becomes "" through & "", which skips the call.
                If CheckBoxCancelled.Checked = True Then
                    With dgvTranDet
                        If .RowCount > 0 Then
                            Dim i As Integer
                            For i = 0 To .RowCount - 1
                                .Rows(i).Cells("debit").Value = 0
                                .Rows(i).Cells("credit").Value = 0
                            Next
                        End If
                    End With

                    idloan_str = dgvTranDet.Rows(0).Cells("idloan").Value & ""
                    If idloan_str <> "" Then
                        LoanReleased_UnSet(idloan_str)
                    End If
                Else
                    idloan_str = dgvTranDet.Rows(0).Cells("idloan").Value & ""
                    If idloan_str <> "" Then
                        LoanReleased_Set(idloan_str)
                    End If
                End If

                ' Posted is changed before the EndEdit and Update calls so the header save carries
                ' it.
                CheckBoxPosted.Checked = True

                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceCheck.EndEdit()
                myBindingSourceExp.EndEdit()

                ' All four tables are saved in the order header, details, checks, expenses.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                'UDF
                RefreshTotals()
                UpdateReadOnlyStatus()

                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "POSTED"
                audit_str = audit_reference & " / " & audit_doc_date
                Add_Audit_Trail(audit_activity, "CV", audit_str)

                MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit from PostTran, restoring the status bar, cursor and grid focus.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ''' <summary>
    ''' Sets which fields can be edited and colours the Posted, Cancelled and Summary boxes gold
    ''' when checked, white otherwise. It is called after every change of posted or cancelled state.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Gold
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                ' check_in is locked only here; the unposted branch leaves its ReadOnly setting
                ' unchanged.
                dgvTranDet.Columns("check_in").ReadOnly = True
                dgvCheck.Columns("date_calendar").ReadOnly = True
                dgvCheck.Columns("check_amount").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                DateTimePickerDocDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.White
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                    dgvCheck.Columns("date_calendar").ReadOnly = True
                    dgvCheck.Columns("check_amount").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False
                    dgvCheck.Columns("date_calendar").ReadOnly = False
                    dgvCheck.Columns("check_amount").ReadOnly = False
                End If

                ' The explanation can be edited only when it already holds text.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If

                DateTimePickerDocDate.Enabled = True
            End If

            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Gold
            Else
                CheckBoxCancelled.ForeColor = Color.White
            End If

            If CheckBoxSummary.Checked = True Then
                CheckBoxSummary.ForeColor = Color.Gold
            Else
                CheckBoxSummary.ForeColor = Color.White
            End If

            ' The date picker's final state is decided here and overrides the settings made above:
            ' it is enabled only in initial mode, whether or not the document is posted.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ''' <summary>
    ''' Only admins can cancel or un-cancel, and only on a saved, unposted document.
    ''' </summary>
    Private Sub CancelTran()
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub

        Try
            ' Cancelling also sets posted, and posted documents exit above. So the un-cancel
            ' branch is reached only after the document has been unposted through PostTran.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    'UDF
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "CV", audit_str)
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Cancelling marks the document posted without any balance check or added
                    ' lines, then saves all four tables like a normal post.
                    CheckBoxCancelled.Checked = True
                    CheckBoxPosted.Checked = True

                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceCheck.EndEdit()
                    myBindingSourceExp.EndEdit()

                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    'UDF
                    RefreshTotals()
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "CV", audit_str)

                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)
                End If
            End If


            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The header row is created before the Try so the Catch can take it back out of the table.
    ''' </summary>
    Private Sub AddNewDocument()
        Dim row As DataRow

        row = myDataSetTran.Tables(0).NewRow()

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub


            ' A starting number must be chosen first; its id seeds the unused-number dialog so the
            ' user picks from numbers after it.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim Doc_num As String = Nothing
            Dim iddoc_num As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                Doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            row("idproject") = ProjectID
            row("iddoc_num") = iddoc_num
            row("idusers") = gsUserID
            row("iddoc_type") = DocType_ID

            ' The document date is the server date passed through DateValidation, while
            ' date_created keeps the raw server date.
            DateTimePickerDocDate.Value = GetServerDate()
            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            row("doc_date") = DateTimePickerDocDate.Value
            row("cancelled") = False
            row("posted") = False
            row("date_created") = GetServerDate()
            row("update_tag") = False
            row("summary") = False

            myDataSetTran.Tables(0).Rows.Add(row)

            ' The header is saved before GetLastID is read, so the new id can be taken from it.
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim IDNEW As String = GetLastID()

            Dim row_docnum As DataRow

            ' The document number is recorded as used in the in-memory table, and the binding
            ' source moves to that new row.
            row_docnum = myDataSetDocNumUsed.Tables(0).NewRow()
            row_docnum("iddoc_num") = iddoc_num
            row_docnum("doc_num") = Doc_num
            row_docnum("idproject") = ProjectID
            row_docnum("iddoc_type") = DocType_ID
            row_docnum("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(row_docnum)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            ' Focus moves to the line grid and the first detail line is started.
            AddTrandetItem()


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' If the header save failed, the row is still in the Added state and is removed. A row
            ' that saved has left that state and stays.
            If row.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(row)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves all four tables with one confirmation message, but only for unposted documents and
    ''' only for users with admin status or the add right.
    ''' </summary>
    Private Sub SaveDocument()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' Nothing is saved when there are no detail lines, even if the header changed.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' EndEdit comes before HasChanges so that edits still open in the grids and controls
            ' count as changes.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or _
                myDataSetTran.HasChanges = True Or _
                myDataSetTranDet.HasChanges = True Or _
                myDataSetCheck.HasChanges = True Then

                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Lets the user pick the starting document number for the document type.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                ' The displayed number is for the user; the stored id is what AddNewDocument
                ' passes to the unused-number dialog.
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Notes()
        Try
            Dim objfrmHelp As New frmHelp

            ' Notes open as a non-modal MDI child of the main window, from the Notes folder under
            ' the application's startup path.
            objfrmHelp.url_wp = Application.StartupPath & "\Notes\Citrus4_CashDisbursement.htm"
            objfrmHelp.Text = "Cash Disbursement Notes"

            objfrmHelp.MdiParent = MDIParent1
            objfrmHelp.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub HelpGuide()
        Try
            Dim objfrmHelp As New frmHelp

            objfrmHelp.url_wp = Application.StartupPath & "\Help\CitrusHelp.htm"
            objfrmHelp.Text = "Cash Disbursement Help"

            ' The help window is modal, so BringToFront runs only after it has been closed.
            objfrmHelp.ShowDialog()
            objfrmHelp.BringToFront()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonLoanRelease_Click(sender As Object, e As EventArgs)
        UpdateLoanNewRelease()
    End Sub

    Private Sub ToolStripButtonPayee_Click(sender As Object, e As EventArgs) Handles ToolStripButtonPayee.Click
        SelectPayee()
    End Sub

    ''' <summary>
    ''' Sets the payee of the check row at the binding source's current position from the client the
    ''' user picks.
    ''' </summary>
    Private Sub SelectPayee()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position)("idclient") = fSelectClient.Idclient_return
                    .Rows(myBindingSourceCheck.Position)("payee") = fSelectClient.client_name_return

                    myBindingSourceCheck.EndEdit()
                    ' The change is saved at once.
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    ' A new check row has no idcheck_out yet. It is filled from GetLastID after
                    ' the save, the same way new detail lines get their idtrandet in PostTran.
                    If IsDBNull(.Rows(myBindingSourceCheck.Position)("idcheck_out")) = True Then
                        .Rows(myBindingSourceCheck.Position)("idcheck_out") = GetLastID()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DateTimePickerDocDate_Validating(sender As Object, e As CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' A date typed or picked by hand passes through the same DateValidation that
        ' AddNewDocument applies to the server date.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub
End Class
