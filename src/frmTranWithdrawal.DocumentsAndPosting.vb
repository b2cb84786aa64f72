' Runs the withdrawal document screen: choosing a starting number, creating a document header,
' changing a line's client or GL account, saving, posting, unposting, cancelling, searching and
' printing. The editing actions check admin status or AddRight, and usually also a non-zero IDTran
' and an unposted document. They then write the shared DataSets back through their adapters in the
' order header (Tran), lines (TranDet), then Exp. A new document needs a starting number:
' StartingNumber records it, and AddNewDocument and AddNewDocument_NoForm insert the header, add
' the number to the used-number list, mark it used and add a first line. Posting rebuilds the
' revolving-fund line from the debit-minus-credit difference, sets the posted flag and adds an
' audit entry, and UpdateReadOnlyStatus then locks the grid to match the flags.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.IO
Imports System.Data.DataTable

Partial Public Class frmTranWithdrawal


    ' (as in frmBalanceEdit)
    Private Sub ButtonPrintingSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' Only administrators can open the printing setup; for anyone else the button does
        ' nothing.
        If Not gbAdminStatus Then Exit Sub
        Dim f As New frmPrintingSetup
        Try
            f.ShowDialog()
        Catch ex As Exception
        Finally
            ' Dispose runs in Finally, so the dialog is released even if ShowDialog throws; the
            ' empty Catch drops that error without a message.
            f.Dispose()
        End Try
    End Sub

    ' On this screen ButtonRFCode is the Post button; ButtonRFCode2 opens the fund codes.
    Private Sub ButtonRFCode_Click(sender As Object, e As EventArgs) Handles ButtonRFCode.Click
        ' Posting here works as a toggle: PostTran posts an unposted document and offers to unpost
        ' a posted one. Focus then goes back to the Add button, ready for the next document.
        PostTran()
        btnAdd.Focus()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub ButtonRFCode2_Click(sender As Object, e As EventArgs) Handles ButtonRFCode2.Click
        ' Admin only. fWDInterface is an existing instance that is shown modally and reused, not
        ' created or disposed here.
        If gbAdminStatus = False Then
            Exit Sub
        End If

        Try
            With fWDInterface
                .ShowDialog()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub CheckBoxPosted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPosted.Click

        ' This calls the same PostTran toggle as the Post button, so the branch it takes depends
        ' on the Posted box's state at the moment PostTran reads it.
        PostTran()

    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' The value returned by DateValidation replaces the picked date, so whatever adjustment it
        ' makes is applied before focus leaves the picker.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub StartingNumber()
        Try


            ' Choosing a starting number needs admin status or AddRight.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            With fSelectStartingNumber
                ' The dialog is limited to this screen's document type.
                .iddoc_type_pass = Me.DocType_ID

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' The text and the id are both kept. AddNewDocument refuses to run while this
                    ' text is empty, and it passes StartingNumber_iddoc_num to the unused-number
                    ' dialog as the point where its search starts.
                    TextBoxStartingNumber.Text = .doc_num_return

                    StartingNumber_iddoc_num = .iddoc_num_return

                    ' This runs only when the dialog returned OK. The dialog lists only unused
                    ' numbers, so the new document takes the starting number itself.
                    AddNewDocument_NoForm(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub UpdateReadOnlyStatus()
        Try
            ' Posted: the debit, credit and check_in columns and the explanation are locked. The
            ' white back colour keeps the locked explanation looking like an ordinary box.
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                TextBoxExplanation.BackColor = Color.White
            Else
                CheckBoxPosted.ForeColor = Color.DimGray
                ' Unposted: users without rights get locked debit and credit columns. Users with
                ' rights get only debit unlocked; credit and check_in are not touched in this
                ' branch, so they keep whatever ReadOnly setting they already had.
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                End If

                ' The explanation can be edited only when it already holds text; an empty
                ' explanation stays read-only.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If
            End If
            ' The Cancelled box gets its colour from its own flag alone, whatever the posted state
            ' is.
            If Me.CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.DimGray
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub FillDataClientImage()
        Try
            ' Client_ID = Nothing compares against the type's default value, so a zero id skips
            ' the query. The previous images and table then stay as they were.
            If Client_ID = Nothing Then
                Exit Sub
            End If
            '--EMPTY
            myDataSetClientImage.Tables.Clear()

            '--PASS PARAMETERS
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID


            ' The tables were cleared first, so the freshly filled "clientimage" table is
            ' Tables(0), which both the binding source and LoadPicture read.
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            '-BIND NOW
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub UpdateClient()
        Try

            ' A client can be changed only by a user with rights, on a saved and unposted document
            ' that has at least one line, and only after the current line has a GL account.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub


            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idgl4").Value) Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If


            ' Nothing is changed unless the client dialog returns OK.
            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then

                '--DELETE LOAN RELATED TRANSACTION
                '-- ALSO DELETE THE TRAN-DETAILS in ACCOUNT MODULE
                '--CHANGING CLIENT WILL DELETE THE RELATED LOAN AND ACCOUNT TRANSACTIONS

                Dim selectedRow As DataGridViewRow = dgvTranDet.CurrentRow

                ' Changing the client removes the line's linked loan details, keyed on its
                ' idtrandet, and clears doc_num_loan so the line no longer points to them.
                If Not IsDBNull(selectedRow.Cells("doc_num_loan").Value) Then
                    '--DELETE ITS RELATED DETAILS OF TRANSACTION IN LOAN MODULE
                    TrandetLoanDelete(selectedRow.Cells("idtrandet").Value)

                    selectedRow.Cells("doc_num_loan").Value = Nothing
                End If




                ' Linked account details are removed the same way, and doc_num_ar is cleared.
                If Not IsDBNull(selectedRow.Cells("doc_num_ar").Value) Then
                    '--ALSO DELETE ITS RELATED TRANSACTIONS IN ACCOUNT MODULE
                    TrandetAccountDelete(selectedRow.Cells("idtrandet").Value)

                    selectedRow.Cells("doc_num_ar").Value = Nothing
                End If

                ' The new client goes into the grid row. EndEdit then pushes it into the bound
                ' row, and Update saves the line straight away, without waiting for SaveDocument.
                selectedRow.Cells("idclient").Value = fSelectClient.Idclient_return
                selectedRow.Cells("client_code").Value = fSelectClient.client_code_return
                selectedRow.Cells("account_name").Value = fSelectClient.client_name_return

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                selectedRow = Nothing

                ' The cursor moves to the credit cell of the same row.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub AddNewDocument()


        ' The row is created before the Try so the Catch can remove it from the local table when a
        ' later step fails before the header is saved.
        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If


            ' A new document cannot be created before a starting number has been chosen.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing

            ' The unused-number dialog starts its search at the chosen starting number. If it is
            ' cancelled, the method exits before newRow is added, so nothing is written.
            With fSelectDocumentUnused
                .iddoc_type_pass = Me.DocType_ID
                .iddoc_num_search_pass = StartingNumber_iddoc_num

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    iddoc_num = .iddoc_num_return
                    doc_num = .doc_num_return

                Else
                    Exit Sub
                End If
            End With

            ' The picker is reset to gsSystemDate before it is copied into the header, so every
            ' new document takes the system date.
            DateTimePickerDocDate.Value = gsSystemDate


            '--populate Tran Table
            newRow("idproject") = ProjectID
            ' The new header starts unposted, not cancelled and not flagged for reprint, summary
            ' or update. date_created comes from GetServerDate.
            newRow("iddoc_num") = iddoc_num
            newRow("idusers") = gsUserID
            newRow("iddoc_type") = DocType_ID
            newRow("doc_date") = DateTimePickerDocDate.Value
            newRow("cancelled") = False
            newRow("posted") = False
            newRow("date_created") = GetServerDate()
            newRow("update_tag") = False
            newRow("summary") = False
            newRow("reprint") = False
            myDataSetTran.Tables(0).Rows.Add(newRow)
            myBindingSourceTran.EndEdit()
            ' After this Update succeeds, the row is no longer in the Added state. If a later step
            ' fails, the Catch leaves it in place; it removes only a header that was never saved.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim lastIdTran As String = GetLastID()

            '-- Add row to Tran Doc Num Table
            Dim newrowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
            ' The number is added to the local used-number table and made its current record. This
            ' row stays in memory; DocumentUsed is the call that records the number as used.
            newrowDocNumUsed("iddoc_num") = iddoc_num
            newrowDocNumUsed("doc_num") = doc_num
            newrowDocNumUsed("idproject") = ProjectID
            newrowDocNumUsed("iddoc_type") = DocType_ID
            newrowDocNumUsed("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(newrowDocNumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            '--we need to update GL_Setup_Number_Used
            DocumentUsed(iddoc_num)

            '--Add a row in TranDet 
            AddTrandetItem()

            ' A new document has no client yet, so Clear_Header blanks the client fields, the
            ' balance and both pictures.
            Clear_Header()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' This removes the header only if it was never saved. A header saved before the
            ' failure stays in the table.
            If newRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub F1Help()
        Try
            ' If the help window is already open as an MDI child, it is brought to the front
            ' instead of a second copy being opened. Windows are matched by their title.
            For Each f As Form In MDIParent1.MdiChildren
                If f.Text = "How to Receive Collection" Then
                    f.BringToFront()
                    Exit Sub
                End If
            Next

            Dim fHelp As New frmHelp
            ' The help page is read from a folder under the application's start-up path.
            fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fHelp.Text = "How to Receive Collection"
            fHelp.MdiParent = MDIParent1
            fHelp.Show()
            fHelp.Focus()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This is reached only when the Try block above fails. It then brings forward an already
        ' open hot-keys window, if there is one.
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub HotKeys()
        ' As with F1Help, an open window with this title is reused instead of a new one being
        ' opened.
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
        Dim fHelp As New frmHelp
        fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fHelp.Text = "Collection Hot Keys"
        fHelp.MdiParent = MDIParent1
        fHelp.Show()
        fHelp.Focus()
        ' Focus moves on to the browser control inside the help window, so key presses go to the
        ' page.
        fHelp.WebBrowser1.Focus()
    End Sub

    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub SaveDocument()
        Try

            ' Posted documents, users without rights and documents with no lines cannot be saved.
            If CheckBoxPosted.Checked = True Then Exit Sub


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' EndEdit commits the edit in progress in each binding source into its rows first.
            ' Without it, HasChanges would miss the value still being typed and the adapters would
            ' not save it.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()


            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then

                ' All three tables are saved, header first, but only when at least one of them has
                ' changes. The success message appears only in that case.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub CancelTran()
        ' The date check comes before the admin check, so even administrators are stopped when
        ' Compare_SystemDate_DocDate rejects the document date.
        If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        If gbAdminStatus = False Then
            Exit Sub
        End If

        ' A posted document that is not cancelled cannot be cancelled here; it has to be unposted
        ' first.
        If CheckBoxPosted.Checked = True And CheckBoxCancelled.Checked = False Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        Try

            ' For a document that is already cancelled, un-cancelling clears only the cancelled
            ' flag. The posted flag stays set, so the document remains posted and locked until it
            ' is unposted separately.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then

                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()
                End If
                Exit Sub
            End If

            If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then

                Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the saves begin.
                Application.DoEvents()

                ' Cancelling also sets the posted flag, so UpdateReadOnlyStatus locks the document
                ' just as it does a posted one. Header, lines and Exp are then saved in that
                ' order.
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
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub PostTran()
        Try
            ' Posting needs admin status or AddRight. Unposting in addition needs admin status and
            ' a document date that Compare_SystemDate_DocDate allows.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then 'UnPost
                If gbAdminStatus = False Then Exit Sub
                If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
                    MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                    Exit Sub
                End If
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' Unposting clears only the posted flag and saves the header; the fund line
                    ' added by the earlier posting stays among the lines.
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    ' The audit entry is filed under "WD". Its text is "#" plus the document
                    ' number, then " / " and the document date as year, short month name and day.
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "WD", audit_str)
                End If
            Else 'Post
                ' There is nothing to post without a saved header or at least one line.
                If IDTran = 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If

                Dim idtrandet As String
                Dim debit_total As Integer = 0

                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    'Delete all zeros
                    Dim rowTranDet_Check As DataRow() = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                    ' Lines with both debit and credit at 0 are found by idtrandet in the binding
                    ' source and removed, and the deletions are saved. If that leaves no lines,
                    ' posting stops.
                    If rowTranDet_Check.Count > 0 Then
                        For i As Integer = 0 To rowTranDet_Check.Count - 1
                            Dim idtrandet_zero As String = rowTranDet_Check(i).Item("idtrandet")
                            Dim position_zero As Integer = myBindingSourceTranDet.Find("idtrandet", idtrandet_zero)
                            If position_zero >= 0 Then myBindingSourceTranDet.RemoveAt(position_zero)
                        Next
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If

                    If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                        MsgBox("Nothing to Post", MsgBoxStyle.Exclamation, Me.Text)
                        Exit Sub
                    End If

                    Dim rev_fund As GL_INFO
                    rev_fund = GetRevolvingFund()
                    ' Find returns the first line on the revolving-fund account. It is removed so
                    ' the totals below count only the other lines, and the fund line from an
                    ' earlier posting is rebuilt rather than added twice.
                    Dim position As Integer = myBindingSourceTranDet.Find("idgl4", rev_fund.idgl4)
                    If position >= 0 Then
                        myBindingSourceTranDet.Position = position
                        myBindingSourceTranDet.RemoveCurrent()
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If

                    Dim total_withdrawal As Double = 0
                    Dim debitTotal As Double = 0
                    Dim creditTotal As Double = 0
                    ' Both totals are rounded to two decimals. Example: lines with debits of
                    ' 1,500.00 and credits of 200.00 give total_withdrawal 1,300.00. That becomes
                    ' the fund line's credit, so debits and credits then balance at 1,500.00 each.
                    debitTotal = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    creditTotal = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    If debitTotal = 0 And creditTotal = 0 Then
                        MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    Else
                        total_withdrawal = Math.Round(debitTotal - creditTotal, 2)

                        ' Posting stops only when the difference is negative; a difference of
                        ' exactly zero continues with a zero fund credit.
                        If total_withdrawal < 0 Then
                            MsgBox("Withdrawal must be greater than zero.", MsgBoxStyle.Information, Me.Text)
                            Exit Sub
                        Else
                            Dim balance As Double

                            Dim rowTranDet As DataRow
                            ' The fund line takes its account from GetRevolvingFund, with a debit
                            ' of 0 and the difference as its credit. No client is set on it.
                            rowTranDet = myDataSetTranDet.Tables(0).NewRow()
                            rowTranDet.Item("idtran") = IDTran
                            rowTranDet.Item("idgl4") = rev_fund.idgl4
                            rowTranDet.Item("gl4_code") = rev_fund.gl4_code
                            rowTranDet.Item("gl4_name") = rev_fund.gl4_name
                            rowTranDet.Item("debit") = 0
                            rowTranDet.Item("credit") = total_withdrawal
                            myDataSetTranDet.Tables(0).Rows.Add(rowTranDet)

                            ' The fund line is saved first, so this id is the one issued for it.
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            ' The id returned by GetLastID is written into the row at the last
                            ' binding position, so the in-memory line carries the id it was saved
                            ' with.
                            idtrandet = GetLastID()
                            myBindingSourceTranDet.MoveLast()
                            myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet") = idtrandet

                            ' The posted flag is set only after the fund line has been saved.
                            ' Header, lines and Exp are then saved in that order.
                            CheckBoxPosted.Checked = True

                            myBindingSourceTran.EndEdit()
                            myBindingSourceTranDet.EndEdit()
                            myBindingSourceExp.EndEdit()
                            myAdapterTran.Update(myDataSetTran.Tables(0))
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            myAdapterExp.Update(myDataSetExp.Tables(0))

                            RefreshTotals()
                            UpdateReadOnlyStatus()

                            balance = 0
                            ' The balance is read for the account register that
                            ' fSelectAccountRegister last returned, and it is shown with two
                            ' decimals.
                            balance = Get_Client_Account_Balance(fSelectAccountRegister.idaccount_register_return)
                            LabelBalance.Text = FormatNumber(balance, 2)

                            audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                            audit_reference = "#" & TextBoxDocNum.Text
                            audit_activity = "POSTED"
                            audit_str = audit_reference & " / " & audit_doc_date
                            Add_Audit_Trail(audit_activity, "WD", audit_str)

                            MsgBox("Transaction was posted.", MsgBoxStyle.Information, Me.Text)

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub SearchDocument()
        Try

            With fSelectDocumentUsed
                ' Only used numbers of this document type are offered.
                .iddoc_type_pass = Me.DocType_ID
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then


                    ' If the chosen number is already in the local used-number list, it becomes
                    ' the current record. Otherwise a local row is added for it and made current.
                    ' Either way, the binding source ends up on the chosen number.
                    Dim position As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)


                    '--adding a record result
                    If position < 0 Then

                        Dim newrowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
                        newrowDocNumUsed("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                        newrowDocNumUsed("doc_num") = fSelectDocumentUsed.doc_num_return
                        newrowDocNumUsed("idproject") = ProjectID
                        newrowDocNumUsed("iddoc_type") = DocType_ID
                        newrowDocNumUsed("used") = True
                        myDataSetDocNumUsed.Tables(0).Rows.Add(newrowDocNumUsed)
                        myBindingSourceDocNumUsed.MoveLast()
                    Else
                        '--populate the result from findings.
                        myBindingSourceDocNumUsed.Position = position
                    End If

                    dgvTranDet.Focus()

                End If

            End With

        Catch ex As Exception
            ' Errors are recognised by their message text. A message containing "Column" is
            ' checked first, then one containing "Duplicate"; any other message is shown as it is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try

    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub LoadPicture()

        Try

            ' Both pictures are cleared first, so a client without an image shows nothing rather
            ' than the previous client's picture.
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            ' Only the first row is read. A null picture or signature column leaves its box empty.
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    ''' <summary>
    ''' This works like AddNewDocument but takes the number directly. It skips the starting-number
    ''' check and the unused-number dialog.
    ''' </summary>
    Private Sub AddNewDocument_NoForm(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)


        ' As in AddNewDocument, the row is created before the Try so that the Catch can remove it
        ' if the header save fails.
        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If



            ' From here the steps are the same as in AddNewDocument (header, used number,
            ' DocumentUsed, first line), using the passed id and text instead of the dialog's
            ' results.
            Dim iddoc_num = iddoc_num_pass
            Dim doc_num = doc_num_pass


            DateTimePickerDocDate.Value = gsSystemDate


            '--populate Tran Table
            newRow("idproject") = ProjectID
            newRow("iddoc_num") = iddoc_num
            newRow("idusers") = gsUserID
            newRow("iddoc_type") = DocType_ID
            newRow("doc_date") = DateTimePickerDocDate.Value
            newRow("cancelled") = False
            newRow("posted") = False
            newRow("date_created") = GetServerDate()
            newRow("update_tag") = False
            newRow("summary") = False
            newRow("reprint") = False
            myDataSetTran.Tables(0).Rows.Add(newRow)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim lastIdTran As String = GetLastID()

            '-- Add row to Tran Doc Num Table
            Dim newrowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
            newrowDocNumUsed("iddoc_num") = iddoc_num
            newrowDocNumUsed("doc_num") = doc_num
            newrowDocNumUsed("idproject") = ProjectID
            newrowDocNumUsed("iddoc_type") = DocType_ID
            newrowDocNumUsed("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(newrowDocNumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            '--we need to update GL_Setup_Number_Used
            DocumentUsed(iddoc_num)

            '--Add a row in TranDet 
            AddTrandetItem()

            Clear_Header()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Only a header that was never saved is removed; once the Update has succeeded, the
            ' row stays in place.
            If newRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        ' A missing array gives no image.
        If picData Is Nothing Then
            Return Nothing
        End If
        Dim nOff As Integer = 0
        ' When the first two bytes are &H15 and &H1C, the first 78 bytes are skipped and the image
        ' is decoded from the rest. Otherwise the whole array is decoded.
        If (picData(0) = &H15 AndAlso picData(1) = &H1C) Then
            nOff = 1
        End If

        Dim nBytesBeforeBitmapInOleObjData As Integer = IIf(nOff = 1, 78, 0)
        Dim img As Image = Nothing

        Try
            ' Any decode failure is caught without a message and the function returns Nothing, so
            ' the picture box simply stays empty.
            Dim ms As MemoryStream = New MemoryStream(picData, nBytesBeforeBitmapInOleObjData, (picData.Length - nBytesBeforeBitmapInOleObjData))
            img = Image.FromStream(ms)
        Catch
        End Try

        'RETURN
        Return img
    End Function

    ''' <summary>
    ''' A new document starts with no client: the header client, balance and pictures are cleared.
    ''' </summary>
    Private Sub Clear_Header()
        TextBoxClientCodeHead.Text = ""
        TextBoxClientNameHead.Text = ""
        LabelBalance.Text = "0.00"
        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub ButtonDirectPrint_Click(sender As Object, e As EventArgs) Handles ButtonDirectPrint.Click
        ' Direct printing needs rights, at least one grid row and a posted document.
        If gbAdminStatus = False And AddRight = False Then Exit Sub

        If dgvTranDet.Rows.Count <= 0 Then
            Exit Sub
        End If
        If CheckBoxPosted.Checked = False Then
            MsgBox("Not Posted.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        fPrintingWD.doc_num_pass = TextBoxDocNum.Text
        fPrintingWD.doc_date_pass = DateTimePickerDocDate.Text
        ' The client code, name and savings account on the slip are all taken from the first grid
        ' row only.
        Dim account_name As String = dgvTranDet.Rows(0).Cells("client_code").Value & " " & dgvTranDet.Rows(0).Cells("account_name").Value
        fPrintingWD.account_name_pass = account_name

        Dim savings_account As String = ""
        savings_account = Trim(dgvTranDet.Rows(0).Cells("gl4_code").Value) & "-" & Trim(dgvTranDet.Rows(0).Cells("gl4_name").Value)
        fPrintingWD.savings_account_pass = savings_account

        fPrintingWD.teller_pass = Trim(gsUserInitial)
        ' The amount comes from TextBoxTotalCredit and is printed with two decimals, a leading
        ' zero and digit grouping, between asterisks; 1300 prints as "*1,300.00*".
        Dim total_credit As Double = CDbl(TextBoxTotalCredit.Text)
        fPrintingWD.total_amount_pass = "*" & FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault) & "*"

        '--idtran_pass will determine the printing layout.
        fPrintingWD.idtran_pass = IDTran

        Dim params As PRINTING_PARAMETERS
        params = New PRINTING_PARAMETERS
        ' Start line, font size and font style come from the printing parameters saved under
        ' "SAVINGS WITHDRAWAL".
        params = GetPrintingParameters("SAVINGS WITHDRAWAL")

        '--passing printing parameters-
        fPrintingWD.starting_line_pass = params.starting_line
        '--printing_font_size_pass
        fPrintingWD.printing_font_size_pass = params.printing_font_size
        '--printing_font_style
        fPrintingWD.printing_font_style_pass = params.printing_font
        fPrintingWD.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the withdrawal slip: number, date, the client and savings account of the first line,
    ''' the amount withdrawn (total credit) in figures and words, the teller and the lines.
    ''' </summary>
    Private Sub ButtonPrintDocCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintDocCustom.Click
        ' Unlike direct printing, this slip does not require the document to be posted.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        Dim total_credit As Double = 0
        ' A total that is not numeric prints as 0.00, and SpellNumber turns it into "No Pesos
        ' Only".
        If IsNumeric(TextBoxTotalCredit.Text) Then total_credit = CDbl(TextBoxTotalCredit.Text)

        fPrintingCustomWD.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomWD.doc_date_pass = DateTimePickerDocDate.Text
        ' Appending an empty string lets a missing cell value print as blank.
        fPrintingCustomWD.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        fPrintingCustomWD.account_name_pass = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrintingCustomWD.savings_account_pass = Trim(dgvTranDet.Rows(0).Cells("gl4_code").Value & "") & "-" & Trim(dgvTranDet.Rows(0).Cells("gl4_name").Value & "")
        fPrintingCustomWD.total_amount_pass = FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault)
        ' The total is converted to text, and SpellNumber turns that text into words for the slip.
        fPrintingCustomWD.amount_in_words_pass = SpellNumber(CStr(total_credit))
        fPrintingCustomWD.teller_pass = Trim(gsUserInitial)
        fPrintingCustomWD.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomWD.idtran_pass = IDTran
        fPrintingCustomWD.dgvTrandet_pass = dgvTranDet
        fPrintingCustomWD.ShowDialog()
    End Sub

    Private Sub ToolStripButtonClientImage_Click(sender As Object, e As EventArgs) Handles ToolStripButtonClientImage.Click
        ' The client's picture and signature, large.
        If Client_ID = 0 Then Exit Sub
        ' The large display is opened only when the screen has a client; both toolstrip buttons
        ' open the same view.
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    Private Sub ToolStripButtonViewSignature_Click(sender As Object, e As EventArgs) Handles ToolStripButtonViewSignature.Click
        ' The client's picture and signature, large.
        If Client_ID = 0 Then Exit Sub
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    ' (as in frmTranCashCollection3)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        Dim Place(9) As String
        ' Place(n) holds the scale word for the nth group of three digits counted from the right.
        ' Group 1 has no scale word, so its entry stays empty.
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        ' The number is turned into text by Str and then trimmed, which drops the leading space
        ' that Str gives positive numbers.
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' Cents is the first two digits after the decimal point, padded with zeros. ".5" gives
            ' "50" and ".567" gives "56"; extra digits are cut off, not rounded.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        ' The number is worked through three digits at a time from the right. Example: "1234"
        ' first gives "234", which becomes "Two Hundred Thirty Four", then "1" becomes "One" plus
        ' " Thousand ". The words are "One Thousand Two Hundred Thirty Four".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' A group that is all zeros returns "", so it adds neither words nor a scale word. For
            ' 1000000 only "One Million " is produced.
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        Select Case Dollars
            ' With no whole part the words start with "No", as in "No Pesos Only" for 0.
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        Select Case Cents
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            ' Any cents are written as figures over 100. 1234.5 therefore becomes "One Thousand
            ' Two Hundred Thirty Four and 50/100 Pesos".
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' A group whose value is zero gives "". Anything else is padded to three digits, so "5"
        ' becomes "005".
        If Val(MyNumber) = 0 Then Return ""
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' When the tens digit is not zero, the last two digits go to GetTens. Otherwise only
            ' the ones digit is spelled, so "105" gives "One Hundred Five".
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A tens digit of 1 picks a teen word from the whole pair, so "15" gives "Fifteen".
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
            ' Otherwise the tens word is followed by the ones digit: "34" gives "Thirty Four",
            ' while "40" gives "Forty " because a zero digit adds nothing.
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
        ' Zero, or anything Val reads as a value from outside 1 to 9, gives an empty string.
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

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub UpdateGL()
        Try

            ' The GL account can be changed only by a user with rights, on a saved and unposted
            ' document with lines.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Item("idcheck")) Then Exit Sub 'signifies that the GL debit/Credit is already assigned. 

            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The current row of the binding source is changed directly as a DataRow, not
                ' through the grid cells as in UpdateClient.
                Dim selectedRow As DataRow = CType(myBindingSourceTranDet.Current, DataRowView).Row

                '--DELETE LOAN RELATED TRANSACTION
                '--CHANGING GL AND CLIENT WILL DELETE THE RELATED TRANSACTION IN LOANS MODULE
                If Not IsDBNull(selectedRow.Item("doc_num_loan")) Then

                    '--DELETE ONLY RELATED TRAN-DETAILS IN CITRUS-LOAN MODULE
                    TrandetLoanDelete(selectedRow.Item("idtrandet"))

                    ' Changing the GL account removes the line's linked loan details, keyed on its
                    ' idtrandet, just as changing the client does.
                    selectedRow.Item("doc_num_loan") = Nothing
                End If


                '--ALSO DELETE THE TRAN-DETAILS in ACCOUNTS MODULE
                If Not IsDBNull(selectedRow.Item("doc_num_ar")) Then

                    ' Linked account details are removed the same way.
                    TrandetAccountDelete(selectedRow.Item("idtrandet"))

                    selectedRow.Item("doc_num_loan") = Nothing
                End If


                ' The line is reset to the new account. Both linked document numbers are cleared,
                ' the client columns are emptied (idclient to DBNull) and idtran is set to the
                ' open document. A GL change therefore always leaves the line without a client.
                selectedRow.Item("idtran") = IDTran
                selectedRow.Item("doc_num_ar") = Nothing
                selectedRow.Item("doc_num_loan") = Nothing

                selectedRow.Item("idgl4") = fSelectGL.Idgl4_return
                selectedRow.Item("idclient") = System.DBNull.Value
                selectedRow.Item("client_code") = Nothing
                selectedRow.Item("account_name") = Nothing
                selectedRow.Item("gl4_code") = fSelectGL.gl4_code_return
                selectedRow.Item("gl4_name") = fSelectGL.gl4_name_return


                myBindingSourceTranDet.EndEdit()

                ' This state is read before Update, because a successful Update moves the row out
                ' of the Added state.
                Dim wasAdded As Boolean = (selectedRow.RowState = DataRowState.Added)
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                ' For a new line the first Update inserts it. The id from GetLastID is then
                ' written to idtrandet and saved again, so later loan and account deletes keyed on
                ' idtrandet find this line. A saved line keeps its own idtrandet.
                If wasAdded Then selectedRow.Item("idtrandet") = GetLastID()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                selectedRow = Nothing

                ' The cursor moves to the credit cell of the same row, as it does after a client
                ' change.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

End Class
