Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.IO
Imports System.Data.DataTable

Partial Public Class frmTranWithdrawal


    ' (as in frmBalanceEdit)
    Private Sub ButtonPrintingSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        If Not gbAdminStatus Then Exit Sub
        Dim f As New frmPrintingSetup
        Try
            f.ShowDialog()
        Catch ex As Exception
        Finally
            f.Dispose()
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub ButtonRFCode_Click(sender As Object, e As EventArgs) Handles ButtonRFCode.Click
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

        PostTran()

    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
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


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            With fSelectStartingNumber
                .iddoc_type_pass = Me.DocType_ID

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    TextBoxStartingNumber.Text = .doc_num_return

                    StartingNumber_iddoc_num = .iddoc_num_return

                End If
            End With

            ' This runs whether or not the dialog returned OK. On cancel it uses the previously
            ' selected starting number and text.
            AddNewDocument_NoForm(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub UpdateReadOnlyStatus()
        Try
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                ' A posted document locks amounts, the explanation and the date button.
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                TextBoxExplanation.BackColor = Color.White
            Else
                CheckBoxPosted.ForeColor = Color.DimGray
                ' Without admin status or add rights, debit and credit are locked.
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    ' Only debit is unlocked here; credit keeps whatever read-only state it
                    ' already had.
                    dgvTranDet.Columns("debit").ReadOnly = False
                End If

                ' The explanation can be edited only when it already holds text.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If
            End If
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
            ' When Client_ID is unset no query runs, and the pictures keep whatever they showed
            ' before.
            If Client_ID = Nothing Then
                Exit Sub
            End If
            '--EMPTY
            myDataSetClientImage.Tables.Clear()

            '--PASS PARAMETERS
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID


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

            ' A client can only be set on a line that already has a GL account. Because UpdateGL
            ' clears the client, the order is GL first, then client.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idgl4").Value) Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If


            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then

                '--DELETE LOAN RELATED TRANSACTION
                '-- ALSO DELETE THE TRAN-DETAILS in ACCOUNT MODULE
                '--CHANGING CLIENT WILL DELETE THE RELATED LOAN AND ACCOUNT TRANSACTIONS

                Dim selectedRow As DataGridViewRow = dgvTranDet.CurrentRow

                ' Linked loan and account entries are removed before the new client is written, so
                ' none stay tied to the old client.
                If Not IsDBNull(selectedRow.Cells("doc_num_loan").Value) Then
                    '--DELETE ITS RELATED DETAILS OF TRANSACTION IN LOAN MODULE
                    TrandetLoanDelete(selectedRow.Cells("idtrandet").Value)

                    selectedRow.Cells("doc_num_loan").Value = Nothing
                End If




                If Not IsDBNull(selectedRow.Cells("doc_num_ar").Value) Then
                    '--ALSO DELETE ITS RELATED TRANSACTIONS IN ACCOUNT MODULE
                    TrandetAccountDelete(selectedRow.Cells("idtrandet").Value)

                    selectedRow.Cells("doc_num_loan").Value = Nothing
                End If

                selectedRow.Cells("idclient").Value = fSelectClient.Idclient_return
                selectedRow.Cells("client_code").Value = fSelectClient.client_code_return
                selectedRow.Cells("account_name").Value = fSelectClient.client_name_return

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                selectedRow = Nothing

                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub AddNewDocument()


        ' The row is created before the Try so the Catch can remove it from the local table when a
        ' later step fails.
        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If


            ' A starting number must be chosen first, because its iddoc_num seeds the search for
            ' unused numbers.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing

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

            ' A new document always takes the system date, whatever the picker showed before.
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
            ' The header is saved before the number is marked used and the first detail line is
            ' added.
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
            ' MoveLast makes the newly used number the current record.
            myBindingSourceDocNumUsed.MoveLast()

            '--we need to update GL_Setup_Number_Used
            DocumentUsed(iddoc_num)

            '--Add a row in TranDet 
            AddTrandetItem()

            Clear_Header()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub F1Help()
        Try
            ' An open help window with the same title is brought forward instead of opening a
            ' second one.
            For Each f As Form In MDIParent1.MdiChildren
                If f.Text = "How to Receive Collection" Then
                    f.BringToFront()
                    Exit Sub
                End If
            Next

            Dim fHelp As New frmHelp
            fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fHelp.Text = "How to Receive Collection"
            fHelp.MdiParent = MDIParent1
            fHelp.Show()
            fHelp.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub SaveDocument()
        Try

            If CheckBoxPosted.Checked = True Then Exit Sub


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' Nothing is saved while the document has no detail lines.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()


            ' Header, detail and the third table are written in that order. The success message
            ' shows only when at least one of them had changes.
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

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub CancelTran()
        ' The date check runs before the admin check, so even an admin cannot cancel when
        ' Compare_SystemDate_DocDate returns False.
        If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        If gbAdminStatus = False Then
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        Try

            ' Un-cancelling clears only the cancelled flag and saves only the header table.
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
                Application.DoEvents()

                ' Cancelling also marks the document posted. That locks the grid through
                ' UpdateReadOnlyStatus and makes save, GL and client changes exit early.
                CheckBoxCancelled.Checked = True
                CheckBoxPosted.Checked = True


                ' All three bindings are ended before any adapter runs, so pending grid edits are
                ' included in the save.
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
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then 'UnPost
                ' Only an admin can unpost, and only when the document date passes the system-date
                ' check.
                If gbAdminStatus = False Then Exit Sub
                If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
                    MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Post Transaction")
                    Exit Sub
                End If
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    ' The audit text is "#" and the document number, then " / " and the date with
                    ' a three-letter month.
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "WD", audit_str)
                End If
            Else 'Post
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
                    ' Lets the wait cursor show before the long work starts. The Finally block
                    ' resets it even on the early Exit Sub paths.
                    Application.DoEvents()

                    'Delete all zeros
                    Dim rowTranDet_Check As DataRow() = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
                    ' Zero lines are found by idtrandet in the binding source, because the binding
                    ' position and the table index can differ. Find returns -1 when the row is
                    ' absent, and that row is skipped.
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
                    ' An existing revolving-fund line is removed before the totals are taken, so
                    ' the offset is not counted in its own amount and a fresh one is added below.
                    Dim position As Integer = myBindingSourceTranDet.Find("idgl4", rev_fund.idgl4)
                    If position > 0 Then
                        myBindingSourceTranDet.Position = position
                        myBindingSourceTranDet.RemoveCurrent()
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If

                    Dim total_withdrawal As Double = 0
                    Dim debitTotal As Double = 0
                    Dim creditTotal As Double = 0
                    ' Rounded to cents so float sums like 0.1 + 0.2 do not fail the comparisons
                    ' below.
                    debitTotal = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                    creditTotal = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)

                    ' The totals can still be zero after removing lines, because a line with a
                    ' debit offset by a credit on another line is kept.
                    If debitTotal = 0 And creditTotal = 0 Then
                        MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    Else
                        ' The fund line takes the difference as a credit so the posted lines
                        ' balance. Example: debits 5,000.00 and credits 1,200.00 give a fund
                        ' credit of 3,800.00.
                        total_withdrawal = Math.Round(debitTotal - creditTotal, 2)

                        ' Rejected when credits exceed debits. Equal totals give a zero fund line.
                        If total_withdrawal < 0 Then
                            MsgBox("Withdrawal must be greater than zero.", MsgBoxStyle.Information, Me.Text)
                            Exit Sub
                        Else
                            Dim balance As Double

                            Dim rowTranDet As DataRow
                            rowTranDet = myDataSetTranDet.Tables(0).NewRow()
                            rowTranDet.Item("idtran") = IDTran
                            rowTranDet.Item("idgl4") = rev_fund.idgl4
                            rowTranDet.Item("gl4_code") = rev_fund.gl4_code
                            rowTranDet.Item("gl4_name") = rev_fund.gl4_name
                            rowTranDet.Item("debit") = 0
                            rowTranDet.Item("credit") = total_withdrawal
                            myDataSetTranDet.Tables(0).Rows.Add(rowTranDet)

                            ' The fund line has not been saved yet at this point, so this id comes
                            ' from the last save before it.
                            idtrandet = GetLastID()
                            myBindingSourceTranDet.MoveLast()
                            myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet") = idtrandet

                            ' Set before saving so the posted flag goes to the database in the
                            ' same pass as the lines.
                            CheckBoxPosted.Checked = True

                            ' Header, lines and expense rows are saved in this order.
                            myBindingSourceTran.EndEdit()
                            myBindingSourceTranDet.EndEdit()
                            myBindingSourceExp.EndEdit()
                            myAdapterTran.Update(myDataSetTran.Tables(0))
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            myAdapterExp.Update(myDataSetExp.Tables(0))

                            RefreshTotals()
                            UpdateReadOnlyStatus()

                            balance = 0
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
                .iddoc_type_pass = Me.DocType_ID
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then


                    ' Find returns -1 when the number is not in the local list. In that case a row
                    ' is added locally and made current rather than reloaded.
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
            ' Errors are sorted by matching text in the message. Any other message is shown as is.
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

            ' Both pictures are cleared first, so a client with no image or signature never shows
            ' the previous client's.
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            ' Only the first returned row is used. With no rows, both pictures stay empty.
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


        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If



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
            myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        ' A null array returns Nothing. An empty array throws on the next check, before the Try,
        ' and the caller's handler shows the message.
        If picData Is Nothing Then
            Return Nothing
        End If
        Dim nOff As Integer = 0
        ' When the first two bytes match these values, the image is read starting after the first
        ' 78 bytes. Otherwise the whole array is read.
        If (picData(0) = &H15 AndAlso picData(1) = &H1C) Then
            nOff = 1
        End If

        Dim nBytesBeforeBitmapInOleObjData As Integer = IIf(nOff = 1, 78, 0)
        Dim img As Image = Nothing

        Try
            ' For example, a 1000-byte array with that header gives a stream of 922 bytes starting
            ' at offset 78.
            Dim ms As MemoryStream = New MemoryStream(picData, nBytesBeforeBitmapInOleObjData, (picData.Length - nBytesBeforeBitmapInOleObjData))
            ' If the bytes cannot be read as an image, the empty Catch leaves img as Nothing and
            ' the picture box stays blank.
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

End Class
