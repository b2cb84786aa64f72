Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class frmTranSavingsInterest

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Focus goes back to the Add button after posting.
    ''' </summary>
    Private Sub ButtonPost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        btnAdd.Focus()
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        ' Setting a date needs at least one of future or past-period dates allowed.
        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", MsgBoxStyle.Information, "Lock in Period")
            Exit Sub
        End If
        Dim myDialog As DialogSetDate
        Dim dsetdate As frmLoginSetDate
        dsetdate = New frmLoginSetDate
        myDialog = New DialogSetDate
        Try
            If bAllowUsersToChangeDate = True Then
                myDialog.DocNum_pass = TextBoxDocNum.Text
                myDialog.UserName_pass = gsUser
                ' Only OK applies the date; cancelling leaves the picker unchanged.
                If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DateTimePickerDocDate.Value = myDialog.setdate_return
                End If
            Else
                If dsetdate.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The date dialog receives the authorising login's user name, not the
                    ' signed-in user.
                    myDialog.UserName_pass = dsetdate.UserName_return
                    If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DateTimePickerDocDate.Value = myDialog.setdate_return
                    End If
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Finally also runs on the Exit Sub above, so both dialogs are disposed on every path,
            ' including a cancelled login.
            dsetdate.Dispose()
            myDialog.Dispose()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub CheckBoxCancelled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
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

    ' (as in frmTranJournalVoucher)
    Private Sub AddNewDocument()

        Dim iddoc_num As String = Nothing
        Dim doc_num As String = Nothing

        ' The row is created before the Try so the Catch can remove it. Otherwise a failed header
        ' would stay pending and be inserted again by a later Update.
        Dim r = myDataSetTran.Tables(0).NewRow

        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' The starting number seeds the search for unused document numbers, so a new document
            ' cannot be made without it.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            'REFRESH DOC DATE
            DateTimePickerDocDate.Value = gsSystemDate

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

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

                ' MoveLast selects the number just added, which is the new document.
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus()

                ' A first detail line is opened at once, because saving exits when there are no
                ' detail lines.
                AddTrandetItem()

            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            myDataSetTran.Tables(0).Rows.Remove(r)
        Finally
            Cursor = Cursors.Default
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

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Creates the transaction header, records the document number as used, then adds a detail
    ''' item. If an exception occurs, the header row is removed from the local table.
    ''' </summary>
    Private Sub AddNewDocument_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        Dim drTran As DataRow = myDataSetTran.Tables(0).NewRow
        Dim drDocnumUsed As DataRow

        Try
            If gbAdminStatus = True Or AddRight Then
            Else
                Exit Sub
            End If
            ' The starting number is checked before anything is saved, so an empty value writes
            ' nothing.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim docnum As String
            Dim iddocnum As String

            iddocnum = iddoc_num_pass
            docnum = doc_num_pass

            'Fill the necessary Fields:
            drTran("idproject") = ProjectID
            drTran("iddoc_num") = iddocnum
            drTran("idusers") = gsUserID
            drTran("iddoc_type") = DocType_ID
            ' The header date comes from GetForwardDate, not from the date picker used to select
            ' loans.
            drTran("doc_date") = GetForwardDate()
            drTran("cancelled") = False
            drTran("posted") = False
            drTran("date_created") = GetServerDate()
            drTran("update_tag") = False
            drTran("summary") = False
            drTran("reprint") = False

            ' The header is saved before the document number is marked used, so its id is already
            ' assigned when the detail item is added.
            myDataSetTran.Tables(0).Rows.Add(drTran)
            myBindingSourceTran.EndEdit()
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

            ' The used document number row is only added to the local table here.
            myDataSetDocNumUsed.Tables(0).Rows.Add(drDocnumUsed)
            myBindingSourceDocNumUsed.MoveLast()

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

    ' (as in frmTranJournalVoucher)
    Private Sub UpdateAccountReference()
        Dim myReturnStr As String
        Dim ex As Exception

        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub 'if no transaction then exit
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A line is linked only once. Any line that already carries a check, register, loan or
            ' GL account is left alone.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub

            If Me.fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    .Cells("idtran1").Value = IDTran

                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return

                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return

                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return

                    .Cells("idcheck").Value = Nothing
                    .Cells("doc_num_loan").Value = Nothing

                    ' The first save inserts the line so the database assigns its id. GetLastID
                    ' reads that id back, and only then can the account register link be written.
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myReturnStr = GetLastID()
                    ' A zero id means no insert id came back, so no link row is written.
                    If Not myReturnStr = 0 Then
                        'TRANDETACC ADD
                        Call TrandetAccountAdd(myReturnStr, CStr(fSelectAccountRegister.idaccount_register_return))
                    End If
                    ' Storing the new id also keeps the line from being dropped when focus leaves
                    ' the grid.
                    .Cells("idtrandet").Value = myReturnStr

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With
                ' The cursor moves to the credit cell so the amount can be typed right after
                ' linking.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub SaveDocument()
        Try

            ' Posted vouchers are read-only here. Only UNPostDoc changes them.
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

            ' EndEdit pushes pending grid and field edits into the datasets. Without it HasChanges
            ' can miss them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()

            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                ' The header is updated before its lines, and the lines before the Exp table.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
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
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                    ' Un-cancelling clears only the cancelled flag; the document stays posted.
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
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxCancelled.Checked = True
                    ' Cancelling also marks the document posted, which makes it read-only.
                    CheckBoxPosted.Checked = True
                    'save
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()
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
    Private Sub UpdateChecks()

        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If IDTran = 0 Then Exit Sub 'if no transaction then exit
        If CheckBoxPosted.Checked = True Then Exit Sub

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", vbInformation, Me.Text)
            Exit Sub
        End If

        ' The current line must carry a positive credit amount.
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
            ' The current line must have a client.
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

    ' (as in frmTranJournalVoucher)
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)

        ' Comparing a String to Nothing with = is also true for an empty string, so both skip the
        ' refresh.
        If idcheck_in = Nothing Then Exit Sub

        RefreshTotals()

    End Sub

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' This routine also unposts when the document is already posted.
    ''' </summary>
    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' Only an admin may unpost, and only when Compare_SystemDate_DocDate allows changes
            ' for the document date.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then Exit Sub
                If Not Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) Then
                    MsgBox("Modification Not Allowed", vbExclamation, "Post Transaction")
                    Exit Sub
                End If

                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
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
                ' An IDTran of zero means no document is loaded.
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
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                'delete rows debit=0 and credit=0
                Dim drarr() As DataRow
                Dim counter As Integer = 0
                Dim ctr_postran As Integer
                Dim idtrandet As String
                Dim Position As Integer
                ' Lines with both debit and credit at zero are removed through the binding source
                ' and deleted from the database before posting.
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

                ' If every line was zero, nothing is left after the purge.
                If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                    MsgBox("Nothing to Post", vbExclamation, Me.Text)
                    Exit Sub
                End If

                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then


                    MDIParent1.StatusInitial.Text = "Posting transaction..."
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    'check debit=credit
                    Dim TotalDebit As Double = 0
                    Dim TotalCredit As Double = 0
                    ' Both sums are rounded to cents before comparing, so floating error does not
                    ' block a balanced voucher. For example, 100.10 + 200.20 sums to
                    ' 300.29999999999995 as a Double, but rounds to 300.3 and equals a credit of
                    ' 300.30.
                    TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    TotalCredit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    ' These exits come after the confirmation prompt. The status text and cursor
                    ' are reset in Finally.
                    If TotalDebit = 0 And TotalCredit = 0 Then
                        MsgBox("Nothing to post.", vbInformation, Me.Text)
                        Exit Sub

                    ElseIf Not TotalDebit = TotalCredit Then
                        MsgBox("Unbalance. Posting failed.", vbExclamation, Me.Text)
                        Exit Sub

                    End If

                    'idloan = check if released
                    Dim idloan As String = ""
                    ' A cancelled document is posted with every amount forced to zero, and its
                    ' loan release is cleared. Otherwise the loan is marked released. Only the
                    ' first grid row's idloan is consulted.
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
            TotalDebit = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            TotalCredit = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")
            TextBoxTotalDebit.Text = FormatNumber(TotalDebit, 2, True, True)
            TextBoxTotalCredit.Text = FormatNumber(TotalCredit, 2, True, True)
            TextBoxDifference.Text = FormatNumber(TotalDebit - TotalCredit, 2, True, True)
        End If
    End Sub

End Class
