' Runs the journal voucher's life cycle: deleting the document, adding detail lines, linking a
' line to an account register entry, posting and unposting, cancelling and un-cancelling, and
' keeping the totals and editable state in step. The header, detail lines and expense rows each
' live in a dataset reached through a binding source and saved by an adapter. Every save first
' calls EndEdit on the binding source and then Update on the adapter, so pending grid or control
' edits reach the database. IDTran and the Posted and Cancelled check boxes are the shared state
' that each action checks before changing anything. Every state change ends with an
' Add_Audit_Trail record tagged "JV".
Option Explicit On
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class frmTranJournalVoucher
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Controls"
#End Region

#Region "Button"

    Private Sub ToolStripButtonTranDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' The user is turned away only when they are neither admin nor hold AddRight; this
            ' same guard opens most actions below. Posted documents cannot be deleted.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' DefaultButton2 makes "No" the default answer, so pressing Enter at the prompt does
            ' not delete.
            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                ' The audit text is built from the form's date and number before the header row is
                ' removed.
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "DELETE"
                audit_str = audit_reference & " / " & audit_doc_date

                MDIParent1.StatusInitial.Text = "Deleting record. Please wait..."
                ' DoEvents lets the status bar repaint before the blocking database work starts.
                Application.DoEvents()

                Dim DocNum As String
                DocNum = TextBoxDocNumID.Text

                ' RemoveCurrent marks the current header row for deletion; the adapter Update then
                ' sends that deletion to the database.
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If

                ' This count is read again after the RemoveCurrent above, so RefreshData runs only
                ' when that check still finds rows.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                Call Add_Audit_Trail(audit_activity, "JV", audit_str)

                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        Finally
            ' Runs whether the delete succeeded, failed or was declined at the prompt.
            MDIParent1.StatusInitial.Text = "Ready"
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar handlers only forward to the methods below, which carry their own permission
    ''' checks.
    ''' </summary>
    Private Sub ToolStripButtonAddTranDet_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonLoan_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    Private Sub ToolStripButtonAccount_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub
#End Region

#Region "Grid"
    ''' <summary>
    ''' A line whose idtrandet is still DBNull has never been saved, so leaving the grid discards
    ''' it. Find returns the first match or -1, so at most one such line is removed each time the
    ''' grid is left.
    ''' </summary>
    Private Sub dgvTranDet_Leave(sender As Object, e As System.EventArgs) Handles dgvTranDet.Leave

        'trandet
        Dim rowIndex As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If rowIndex >= 0 Then
            myBindingSourceTranDet.Position = rowIndex
            myBindingSourceTranDet.RemoveCurrent()
        End If

    End Sub

#End Region

#Region "Codes"
    ''' <summary>
    ''' Zeros are shown first so an empty detail table still displays 0.00. FormatNumber(value, 2,
    ''' True, True) gives two decimals, a leading zero, and parentheses for negatives. Example:
    ''' debit 1,500.00 and credit 1,200.50 give a difference of 299.50, while the reverse shows
    ''' (299.50).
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

    ''' <summary>
    ''' Works on the grid's current line, which must have a positive credit and a client, then
    ''' writes the check fields and recomputes the totals.
    ''' </summary>
    Private Sub UpdateChecks()

        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If IDTran = 0 Then Exit Sub 'if no transaction then exit
        If CheckBoxPosted.Checked = True Then Exit Sub

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", vbInformation, Me.Text)
            Exit Sub
        End If

        ' "Not ... > 0" rejects both zero and negative credits.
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

        ' The row is taken from the table at the binding source's Position.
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

    ''' <summary>
    ''' In Visual Basic, comparing a String to Nothing is also True for "", so an empty id exits
    ''' here as well.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)

        If idcheck_in = Nothing Then Exit Sub

        RefreshTotals()

    End Sub

    ''' <summary>
    ''' Links a blank detail line to an entry picked in the account register dialog. It is then
    ''' saved twice: once to get the line's id, and again after that id is written back.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Dim myReturnStr As String
        Dim ex As Exception

        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub 'if no transaction then exit
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A line that already has a check, an account register document, a loan document or a
            ' GL code is left alone. The dialog only opens on a fully blank line.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idcheck").Value) = False Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub

            If Me.fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    ' idtran1 is set from IDTran so the line belongs to the open voucher.
                    .Cells("idtran1").Value = IDTran

                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return

                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return

                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return

                    .Cells("idcheck").Value = DBNull.Value
                    .Cells("doc_num_loan").Value = Nothing

                    ' The first save inserts a new line so the database assigns its id. GetLastID
                    ' reads that id back, and only then can the account register link be written.
                    ' A line saved before keeps its own idtrandet (its save was an UPDATE).
                    Dim isNewLine As Boolean = IsDBNull(.Cells("idtrandet").Value)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    If isNewLine Then myReturnStr = GetLastID() Else myReturnStr = .Cells("idtrandet").Value
                    ' The string is compared numerically to 0, so a returned "0" skips writing the
                    ' account register link.
                    If Not myReturnStr = 0 Then
                        'TRANDETACC ADD
                        Call TrandetAccountAdd(myReturnStr, CStr(fSelectAccountRegister.idaccount_register_return))
                    End If
                    ' Writing the id back lets the row hold the key the database assigned; the
                    ' second EndEdit/Update saves that edit.
                    .Cells("idtrandet").Value = myReturnStr

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With
                ' The cursor moves to the credit cell, since the amount is the next thing to fill
                ' in.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends an empty detail line for the open voucher.
    ''' </summary>
    Private Sub AddTrandetItem()

        Try

            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                ' If the last line still has no idgl4, no new line is added. This keeps at most
                ' one unfinished line at the end.
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(CType(myBindingSourceTranDet.Current, System.Data.DataRowView)("idgl4")) = True Then
                    Exit Sub
                End If
            End If

            'add item
            Dim myRow As DataRow
            ' Debit and credit start at zero. A line left at 0/0 is dropped at posting, and one
            ' never saved is dropped when the grid loses focus.
            myRow = myDataSetTranDet.Tables(0).NewRow
            myRow("idtran") = IDTran
            myRow("debit") = "0"
            myRow("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            myBindingSourceTranDet.MoveLast()

            ' Focus goes to the doc_num_loan cell of the new last row.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' When the document is already posted, this branch unposts it. Only an admin may do
            ' so, and only when Compare_SystemDate_DocDate accepts the document date.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then Exit Sub
                If Not Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) Then
                    MsgBox("Modification Not Allowed", vbExclamation, "Post Transaction")
                    Exit Sub
                End If

                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    ' Only the header is saved when unposting; the detail lines are left as they
                    ' are.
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
                ' Select returns a fixed array, so removing rows through the binding source does
                ' not disturb the loop. Example: lines (100, 0), (0, 0) and (0, 100) lose only the
                ' middle one; the following Update then deletes it in the database.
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

                ' Every line may have been a zero line, leaving nothing to post.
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
                    ' Sums are rounded to two decimals before being compared. Example: debits 0.1
                    ' and 0.2 add up to 0.30000000000000004, which rounds to 0.3 and so matches a
                    ' 0.3 credit.
                    TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    TotalCredit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    If TotalDebit = 0 And TotalCredit = 0 Then
                        MsgBox("Nothing to post.", vbInformation, Me.Text)
                        ' Exit Sub inside Try still runs the Finally block, so the cursor and
                        ' status text are reset on every early exit.
                        Exit Sub

                    ElseIf Not TotalDebit = TotalCredit Then
                        MsgBox("Unbalance. Posting failed.", vbExclamation, Me.Text)
                        Exit Sub

                    End If

                    'idloan = check if released
                    Dim idloan As String = ""
                    ' A cancelled document is posted with every amount zeroed and its loan release
                    ' unset. Otherwise the loan is marked released through LoanReleased_Set.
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

                    ' Locks the amount columns now that the document is posted.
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
            ' Runs on every exit path: the status text resets, the cursor returns to normal and
            ' focus goes back to the grid.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the Posted check box runs the whole post or unpost flow rather than just toggling
    ''' the flag.
    ''' </summary>
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ''' <summary>
    ''' Sets which fields can be edited and the check box colours from the Posted, Cancelled and
    ''' Summary flags. A posted document locks the amounts, check_in, the explanation and the date
    ''' button.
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
                ' On an unposted document, debit and credit can only be edited by an admin or a
                ' user with AddRight.
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False
                End If

                ' The explanation can only be edited while it already has text; an empty one stays
                ' read-only.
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

    Private Sub CheckBoxCancelled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ''' <summary>
    ''' Cancelling needs the date check to pass, admin rights and an open transaction, all checked
    ''' before the prompt.
    ''' </summary>
    Private Sub CancelTran()
        If Not Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) Then
            MsgBox("Modification Not Allowed", vbExclamation, "Cancel Transaction")
            Exit Sub
        End If

        If gbAdminStatus = False Then Exit Sub

        If IDTran = 0 Then Exit Sub

        Try
            ' Un-cancelling only clears the flag and saves the header. The amounts zeroed at
            ' cancel time and the loan release are not restored here.
            If CheckBoxCancelled.Checked = True Then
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

                    ' Cancelling zeroes every line, unsets the first line's loan release and marks
                    ' the document posted. Editing it again therefore requires unposting first.
                    CheckBoxCancelled.Checked = True
                    'update to zero amount and clear released
                    For i As Integer = 0 To dgvTranDet.RowCount - 1
                        dgvTranDet.Rows(i).Cells("debit").Value = 0
                        dgvTranDet.Rows(i).Cells("credit").Value = 0
                    Next
                    ' AndAlso stops Rows(0) from being read when the grid has no rows.
                    If dgvTranDet.RowCount > 0 AndAlso Not (dgvTranDet.Rows(0).Cells("idloan").Value & "") = "" Then
                        LoanReleased_UnSet(dgvTranDet.Rows(0).Cells("idloan").Value & "")
                    End If
                    CheckBoxPosted.Checked = True
                    'save
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()
                    ' All three tables are saved in the same order as in posting, after EndEdit on
                    ' each source.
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
            ' The cursor is reset whether the cancel finished, failed or was declined.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


End Class
