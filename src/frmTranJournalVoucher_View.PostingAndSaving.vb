' Manages a journal voucher on this form: creating the header with an unused document number,
' adding detail lines and linking them to account register entries, saving, posting and unposting,
' and cancelling. The header, the lines and the Exp table each have a data set, a binding source
' and an adapter. Each action changes the check boxes or grid cells, calls EndEdit, and then
' writes the table with the adapter's Update. IDTran and the Posted and Cancelled check boxes are
' the shared state, and each action checks them first. Most actions need gbAdminStatus or
' AddRight, while unposting and cancelling need gbAdminStatus.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class frmTranJournalVoucher_View
    Inherits System.Windows.Forms.Form

    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        ' Comparing a String to Nothing with = is also true for an empty string, so either one
        ' returns without recalculating totals.
        If idcheck_in = Nothing Then Exit Sub
        RefreshTotals()
    End Sub

    Private Sub UpdateAccountReference()
        Try
            ' And evaluates both sides, and the exit happens only when the user is neither admin
            ' nor holds AddRight; the same rights test appears in most methods below.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Only a blank line can be linked: the method exits if the current line already has a
            ' check, an AR document, a loan document or a GL code. The idcheck test reads the row
            ' at the binding position, while the other tests read the grid's current row.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub

            Dim transdetID As String

            ' The dialog returns the chosen register entry through its *_return properties, which
            ' are copied into the current grid row.
            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then

                With dgvTranDet.CurrentRow
                    .Cells("idtran1").Value = IDTran
                    .Cells("doc_num_ar").Value = fSelectAccountRegister.doc_num_return
                    .Cells("idgl4").Value = fSelectAccountRegister.Idgl4_return
                    .Cells("idclient").Value = fSelectAccountRegister.idclient_return
                    .Cells("client_code").Value = fSelectAccountRegister.client_code_return
                    .Cells("account_name").Value = fSelectAccountRegister.client_name_return
                    .Cells("gl4_code").Value = fSelectAccountRegister.gl4_code_return
                    .Cells("gl4_name").Value = fSelectAccountRegister.gl4_name_return

                    ' The check and loan references are cleared so that the line points only to
                    ' the register entry just chosen.
                    .Cells("idcheck").Value = DBNull.Value
                    .Cells("doc_num_loan").Value = Nothing

                    ' The line is saved before GetLastID so that the database has assigned its id.
                    ' The second save below stores that id back on the row. A line saved before
                    ' keeps its own idtrandet: its save was an UPDATE and the last insert id is stale.
                    Dim isNewLine As Boolean = IsDBNull(.Cells("idtrandet").Value)
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' The String transdetID is compared to 0 numerically, so a zero last-insert id
                    ' skips the register link but is still written to the row.
                    If isNewLine Then transdetID = GetLastID() Else transdetID = .Cells("idtrandet").Value
                    If transdetID <> 0 Then
                        ' TrandetAccountAdd needs the database id of the line, which is why the
                        ' first Update must run before this call.
                        TrandetAccountAdd(transdetID, fSelectAccountRegister.idaccount_register_return)
                    End If

                    .Cells("idtrandet").Value = transdetID


                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With

                ' The cursor moves to the credit cell so that the amount for the linked line can
                ' be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' A new line is refused while the last line has no idgl4, so at most one unfinished
            ' line sits at the end. MoveLast still moves the selection to the last row even when
            ' the method exits.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) Then Exit Sub
            End If


            Dim myRow As DataRow
            ' The row is only added to the table, not saved, so its idtrandet stays DBNull until
            ' an adapter Update. UpdateAccountReference and PostTran tell new lines from saved
            ' ones by that DBNull.
            myRow = myDataSetTranDet.Tables(0).NewRow
            myRow("idtran") = IDTran
            ' Debit and credit start at zero so that the sums in PostTran see numbers; a line left
            ' at zero is dropped when the document is posted.
            myRow("debit") = "0"
            myRow("credit") = "0"

            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            myBindingSourceTranDet.MoveLast()

            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub PostTran()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' When the document is already posted, this method works as an unpost toggle, and only
            ' an admin may use it.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then Exit Sub
                'UnPost
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
                Exit Sub
            End If


            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If


            Dim loanGLID As Integer
            loanGLID = 0

            If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                lblStatus.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()


                ' The negative balance check is skipped in initial mode, and so is the loan
                ' closing after the save.
                If gbInitial_Mode = False Then
                    If CheckNegativeBalance(myDataSetTranDet) = False Then
                        MsgBox("Posting failed.", MsgBoxStyle.Exclamation, Me.Text)
                        Exit Sub
                    End If
                End If


                Dim foundRows() As DataRow
                ' Lines with both amounts zero are dropped before the totals are computed, so
                ' empty lines neither take part in the balance check nor get posted.
                foundRows = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")


                If foundRows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To foundRows.Count - 1
                        Dim idtrandetKey As String
                        Dim rowIndex As Integer
                        ' A line never saved has no idtrandet: it is only deleted from the table.
                        If IsDBNull(foundRows(i).Item("idtrandet")) = True Then
                            ' Deleting a row that was never saved removes it from the table
                            ' outright, so nothing is sent to the database for it.
                            foundRows(i).Delete()
                            Continue For
                        End If
                        idtrandetKey = foundRows(i).Item("idtrandet")
                        ' A saved line is located through the binding source and removed there.
                        ' This marks the row deleted, and the TranDet Update below deletes it in
                        ' the database.
                        rowIndex = myBindingSourceTranDet.Find("idtrandet", idtrandetKey)
                        If rowIndex >= 0 Then
                            myBindingSourceTranDet.RemoveAt(rowIndex)
                        End If
                    Next
                End If

                Dim totalDebit As Double = 0.0
                Dim totalCredit As Double = 0.0

                ' Sums are rounded to two decimals so that floating point noise does not fail the
                ' balance test. For example, debits 100.10 and 200.20 may sum to 300.2999…, which
                ' rounds to 300.30 and matches a 300.30 credit.
                totalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                totalCredit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)


                If totalDebit = 0.0 And totalCredit = 0.0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If

                ' Debits must equal credits to the cent, otherwise nothing is saved and the
                ' document stays unposted.
                If totalDebit <> totalCredit Then
                    MsgBox("Unbalance. Posting failed.", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If


                ' Posted is set before the EndEdit and Update below, so the posted flag is written
                ' together with the rest of the header.
                CheckBoxPosted.Checked = True

                Dim idloan As String
                idloan = ""

                ' A cancelled document is posted with zero amounts on every grid row, and the
                ' loan's released state is cleared instead of set.
                If CheckBoxCancelled.Checked = True Then

                    With dgvTranDet
                        If .RowCount > 0 Then
                            Dim i As Integer
                            For i = 0 To .RowCount - 1
                                .Rows.Item(i).Cells("debit").Value = 0
                                .Rows.Item(i).Cells("credit").Value = 0
                            Next i
                        End If
                    End With

                    ' Appending "" turns Nothing or DBNull into an empty string, so a first line
                    ' without a loan skips the loan call. Only the first line's idloan is read.
                    idloan = dgvTranDet.Rows(0).Cells("idloan").Value & ""

                    If idloan <> "" Then
                        LoanReleased_UnSet(idloan)
                    End If
                Else
                    idloan = dgvTranDet.Rows(0).Cells("idloan").Value & ""

                    If idloan <> "" Then
                        LoanReleased_Set(idloan)
                    End If
                End If


                ' Every binding source commits its pending edits before any adapter writes, and
                ' the header is written before the lines and Exp.
                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceExp.EndEdit()

                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))


                RefreshTotals()
                UpdateReadOnlyStatus()

                If gbInitial_Mode = False Then
                    LoanAppClosing(myDataSetTranDet)
                End If


                MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally also runs on each Exit Sub inside the Try, so early returns such as a failed
            ' balance check still restore the status text and cursor.
            lblStatus.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub CheckBoxPosted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    Private Sub UpdateReadOnlyStatus()
        Try

            ' A posted document locks the amounts, check_in, the explanation and the date. An
            ' unposted one locks the amounts only for users who are neither admin nor hold
            ' AddRight.
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Drawing.Color.Green
                dgvTranDet.Columns.Item("debit").ReadOnly = True
                dgvTranDet.Columns.Item("credit").ReadOnly = True
                dgvTranDet.Columns.Item("check_in").ReadOnly = True

                TextBoxExplanation.ReadOnly = True
                DateTimePickerDocDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Drawing.Color.DimGray

                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns.Item("debit").ReadOnly = True
                    dgvTranDet.Columns.Item("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns.Item("debit").ReadOnly = False
                    dgvTranDet.Columns.Item("credit").ReadOnly = False
                End If

                ' When unposted, the explanation can be edited only if it already holds text; an
                ' empty explanation stays read-only.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If

                DateTimePickerDocDate.Enabled = True
            End If

            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Drawing.Color.Red
            Else
                CheckBoxCancelled.ForeColor = Drawing.Color.DimGray
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub CheckBoxCancelled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub


    Private Sub CancelTran()
        ' Cancelling is admin-only and only for unposted documents. Because cancelling also sets
        ' Posted, a cancelled document must be unposted before this method will un-cancel it.
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub

        Try
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Cancelling marks the document posted as well, so UpdateReadOnlyStatus locks
                    ' it. Unlike the cancelled branch of PostTran, this branch neither zeroes
                    ' amounts nor changes loan state.
                    CheckBoxCancelled.Checked = True
                    CheckBoxPosted.Checked = True
                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()

                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))
                    RefreshTotals()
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

    Private Sub AddNewDocument()
        Dim iddoc_num As String = Nothing
        Dim doc_num As String = Nothing

        Dim myRow As DataRow
        ' The header row is created before the Try so that the Catch can remove it from the table
        ' if a later step fails.
        myRow = myDataSetTran.Tables(0).NewRow
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' A starting number from StartingNumber is required; its id limits the unused-number
            ' dialog to numbers from that point for this document type.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
                ' The number is marked used before the header is inserted; the Catch releases it
                ' with DocumentUnUsed if any later step fails.
                DocumentUsed(iddoc_num)
                myRow("idproject") = ProjectID
                myRow("iddoc_num") = iddoc_num
                myRow("idusers") = gsUserID

                myRow("iddoc_type") = DocType_ID
                ' The date comes from the server, not the local clock, and then passes through
                ' DateValidation before it is stored on the row.
                DateTimePickerDocDate.Value = GetServerDate()
                DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
                myRow("doc_date") = DateTimePickerDocDate.Value
                myRow("cancelled") = False
                myRow("posted") = False
                myRow("date_created") = GetServerDate()

                myRow("update_tag") = False

                myDataSetTran.Tables(0).Rows.Add(myRow)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                Dim newIdTran As String
                newIdTran = GetLastID()

                Dim myRowDocNumUsed As DataRow
                ' The used-number row is only added to the local table and the binding moved to
                ' it; no adapter writes it here.
                myRowDocNumUsed = myDataSetDocNumUsed.Tables(0).NewRow
                myRowDocNumUsed("iddoc_num") = iddoc_num
                myRowDocNumUsed("doc_num") = doc_num
                myRowDocNumUsed("idproject") = ProjectID
                myRowDocNumUsed("iddoc_type") = DocType_ID
                myRowDocNumUsed("used") = True

                myDataSetDocNumUsed.Tables(0).Rows.Add(myRowDocNumUsed)
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus()

                ' A first blank line is offered at once, subject to the same checks as a line
                ' added by hand.
                AddTrandetItem()


            End If

        Catch ex As Exception
            ' Database errors are matched with Like on their message text: a message with "Column"
            ' is taken as an empty required field, and one with "Duplicate" as a number already
            ' taken.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

            ' Only a row that was added to the table is removed; a row still Detached, because the
            ' failure came earlier, is left alone.
            If myRow.RowState <> DataRowState.Detached Then
                myDataSetTran.Tables(0).Rows.Remove(myRow)
            End If
            DocumentUnUsed(iddoc_num)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SaveDocument()
        Try
            ' Only unposted documents with at least one line are saved.
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' EndEdit runs before HasChanges so that grid and text edits not yet committed count
            ' as changes.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            ' If any one of the three data sets has changes, all three adapters write, and the
            ' success message appears only in that case.
            If myDataSetExp.HasChanges() Or myDataSetTran.HasChanges() Or myDataSetTranDet.HasChanges() Then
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

    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The shown number and its id are kept for AddNewDocument, which passes the id to
                ' the unused-number dialog.
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UNPostDoc()
        Try
            If gbAdminStatus = False Then Exit Sub
            If CheckBoxPosted.Checked = False Then Exit Sub

            ' This does the same as the unpost branch of PostTran, but DefaultButton2 makes No the
            ' default answer.
            If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                CheckBoxPosted.Checked = False
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                UpdateReadOnlyStatus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UNCancelDoc()
        Try
            If gbAdminStatus = False Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' Unlike CancelTran, this path does not require the document to be unposted, and it
            ' clears only the cancelled flag, leaving Posted as it is.
            If CheckBoxCancelled.Checked = False Then Exit Sub

            If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                CheckBoxCancelled.Checked = False
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                UpdateReadOnlyStatus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
