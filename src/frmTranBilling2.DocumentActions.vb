' Runs the lifecycle actions for one billing transaction on the form: creating a header under a
' chosen document number, saving, cancelling, unposting, un-cancelling, assigning a GL account or
' client to a detail line, searching and printing. Each action first checks the admin flag or
' AddRight and the Posted and Cancelled check boxes. It then commits pending binding edits with
' EndEdit and pushes the affected DataSet tables to the database through their adapters. Creating
' a header marks a number used, saves the header, then appends a local row to the used-number
' table and moves its binding source there. Errors are shown in a message box, not rethrown.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only an admin may cancel, and only a saved document (IDTran not zero) that is not posted.
    ''' Because cancelling also ticks Posted, the un-cancel branch below is reached only after the
    ''' document has been unposted.
    ''' </summary>
    Private Sub CancelTran()
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub

        Try
            ' Un-cancelling saves only the header row; detail and expense tables are not written
            ' in this branch.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Ticking Posted together with Cancelled makes SaveDocument, UpdateGL and
                    ' UpdateClient exit at their Posted checks for this document.
                    CheckBoxCancelled.Checked = True
                    CheckBoxPosted.Checked = True
                    myBindingSourceTran.EndEdit()

                    ' Detail and expense edits are committed too, then saved in the order header,
                    ' details, expenses; if a later Update throws, the earlier ones stay saved.
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceExp.EndEdit()

                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    ' Totals are recomputed before UpdateReadOnlyStatus runs, so both reflect the
                    ' cancelled state before the confirmation message appears.
                    RefreshTotals()
                    UpdateReadOnlyStatus()
                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The wait cursor is set only in the cancel branch; resetting it here covers that
            ' branch whether it succeeds or throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new header from an unused number picked in fSelectDocumentUnused, which is seeded
    ''' with the document type and StartingNumber_iddoc_num. If the user does not press OK, nothing
    ''' is written.
    ''' </summary>
    Private Sub AddNewDocument()
        Dim iddoc_num_return As String = Nothing
        Dim doc_num_return As String = Nothing
        Dim NewRow As DataRow
        NewRow = myDataSetTran.Tables(0).NewRow
        Try
            ' The rights check sits inside the Try, so the Finally still resets the cursor on this
            ' early exit.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                iddoc_num_return = fSelectDocumentUnused.iddoc_num_return
                doc_num_return = fSelectDocumentUnused.doc_num_return


                ' The number is marked used before the header row is saved; the Catch below
                ' reverses this mark only if a step throws before the header is saved.
                DocumentUsed(iddoc_num_return)

                NewRow("idproject") = ProjectID
                NewRow("iddoc_num") = iddoc_num_return
                NewRow("idusers") = gsUserID

                NewRow("iddoc_type") = DocType_ID

                ' The document date comes from the server clock, not the local one. It then passes
                ' through DateValidation before being copied into the row; date_created makes a
                ' separate server call.
                DateTimePickerDocDate.Value = GetServerDate()

                DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
                NewRow("doc_date") = DateTimePickerDocDate.Value
                NewRow("cancelled") = False
                NewRow("posted") = False
                NewRow("date_created") = GetServerDate()
                NewRow("update_tag") = False
                myDataSetTran.Tables(0).Rows.Add(NewRow)
                myBindingSourceTran.EndEdit()
                ' The header is sent to the database right away, before any detail line exists.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                Dim LastId As String = Nothing
                LastId = GetLastID()

                Dim nr2 As DataRow
                ' The used-number row is only added to the local table here; no adapter Update is
                ' called for it in this method.
                nr2 = myDataSetDocNumUsed.Tables(0).NewRow

                nr2("iddoc_num") = iddoc_num_return
                nr2("doc_num") = doc_num_return
                nr2("idproject") = ProjectID

                nr2("iddoc_type") = DocType_ID
                nr2("used") = True

                myDataSetDocNumUsed.Tables(0).Rows.Add(nr2)
                ' MoveLast places myBindingSourceDocNumUsed on the row just appended.
                myBindingSourceDocNumUsed.MoveLast()
                dgvTranDet.Focus()
            End If

        Catch ex As Exception
            ' Errors are sorted by their message text. Like "*Column*" matches any message
            ' containing "Column", and it is tested first, so a message with both words gets the
            ' empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            Else
                MsgBox(ex.Message)
            End If

            ' NewRow is created before the Try so this handler can reach it; removing it and
            ' calling DocumentUnUsed undoes the local insert and the DocumentUsed mark made above,
            ' so the number can be offered again. A header already saved keeps its number.
            If NewRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(NewRow)
            If NewRow.RowState = DataRowState.Detached Then DocumentUnUsed(iddoc_num_return)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves all four tables for an open document. It exits silently if the document is posted, the
    ''' user lacks rights, or there are no detail rows.
    ''' </summary>
    Private Sub SaveDocument()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Validate raises the focused control's Validating event before the edits are
            ' committed; for the date picker this runs DateValidation.
            Validate()
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            myBindingSourceBillingDetails.EndEdit()

            ' The tables are written, and success reported, only when at least one of the four
            ' DataSets has pending changes; otherwise nothing happens and no message is shown.
            If myDataSetExp.HasChanges = True Or _
                myDataSetTran.HasChanges = True Or _
                myDataSetBillingDetails.HasChanges = True Or _
                myDataSetTranDet.HasChanges = True Then

                ' The order is header, details, billing details, expenses. A failure partway
                ' leaves the earlier tables saved and lands in the Catch.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                MsgBox("Save successful.", MsgBoxStyle.Information, Text)
            End If

        Catch ex As Exception
            ' The failure is recorded in SaveFailed before the message is shown.
            SaveFailed = True
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Follows the same steps as AddNewDocument, with the number taken from fSelectStartingNumber
    ''' instead. The doc date keeps the picker's current value, only passed through DateValidation,
    ''' and every error message is shown as raised.
    ''' </summary>
    Private Sub StartingNumber()
        Dim iddoc_num_return As String = Nothing
        Dim doc_num_return As String = Nothing
        Dim NewRow As DataRow
        NewRow = myDataSetTran.Tables(0).NewRow

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the dialog closes and before the database
                ' work starts.
                Application.DoEvents()

                iddoc_num_return = fSelectStartingNumber.iddoc_num_return
                doc_num_return = fSelectStartingNumber.doc_num_return


                DocumentUsed(iddoc_num_return)

                NewRow("idproject") = ProjectID
                NewRow("iddoc_num") = iddoc_num_return
                NewRow("idusers") = gsUserID

                NewRow("iddoc_type") = DocType_ID

                ' Unlike AddNewDocument, the picker is not reset to the server date here.
                DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

                NewRow("doc_date") = DateTimePickerDocDate.Value
                NewRow("cancelled") = False
                NewRow("posted") = False
                NewRow("date_created") = GetServerDate()
                NewRow("update_tag") = False
                myDataSetTran.Tables(0).Rows.Add(NewRow)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                Dim LastId As String = Nothing
                LastId = GetLastID()

                Dim nr2 As DataRow
                nr2 = myDataSetDocNumUsed.Tables(0).NewRow

                nr2("iddoc_num") = iddoc_num_return
                nr2("doc_num") = doc_num_return
                nr2("idproject") = ProjectID

                nr2("iddoc_type") = DocType_ID
                nr2("used") = True

                myDataSetDocNumUsed.Tables(0).Rows.Add(nr2)
                myBindingSourceDocNumUsed.MoveLast()
                dgvTranDet.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            If NewRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(NewRow)
            If NewRow.RowState = DataRowState.Detached Then DocumentUnUsed(iddoc_num_return)
        End Try
    End Sub

    ''' <summary>
    ''' Only an admin can unpost, and only a posted document. DefaultButton2 makes No the default
    ''' answer. Only the header row is saved.
    ''' </summary>
    Private Sub UNPostDoc()
        Try
            If gbAdminStatus = False Then Exit Sub
            If CheckBoxPosted.Checked = False Then Exit Sub

            If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                CheckBoxPosted.Checked = False
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                UpdateReadOnlyStatus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Requires admin and a cancelled document. Posted is left as it is, so a document cancelled
    ''' through CancelTran stays posted after this runs.
    ''' </summary>
    Private Sub UNCancelDoc()
        Try
            If gbAdminStatus = False Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxCancelled.Checked = False Then Exit Sub

            If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                CheckBoxCancelled.Checked = False
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                UpdateReadOnlyStatus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns a GL account to the current detail line. It exits if the line already has a check
    ''' id, an AR document number, a loan document number or a GL code. A GL account can therefore
    ''' only be set on a line that has none of these.
    ''' </summary>
    Private Sub UpdateGL()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idcheck")) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub

            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Edits go to the bound DataRow behind the current binding-source item, not to the
                ' grid cells.
                With CType(myBindingSourceTranDet.Current, DataRowView).Row
                    If IsDBNull(.Item("doc_num_loan")) = False Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        'delete tandet_account; idtrandet
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    ' Links the line to the current header and clears the client fields, so the
                    ' line carries only the chosen GL account.
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing

                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("idclient") = DBNull.Value
                    .Item("client_code") = Nothing
                    .Item("account_name") = Nothing

                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return


                    myBindingSourceTranDet.EndEdit()
                    ' The first Update writes the line; GetLastID is called afterwards so it can
                    ' supply the id of a newly inserted line.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    Dim LastId As String = Nothing
                    LastId = GetLastID()
                    ' Only a line not saved before (no idtrandet) takes the id from GetLastID, and
                    ' the second Update saves it.
                    If IsDBNull(.Item("idtrandet")) Then
                        .Item("idtrandet") = LastId
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                End With
                ' Moves the grid cursor to the credit column of the same row, ready for amount
                ' entry.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a client on the current detail line. A GL account must be present first, and lines
    ''' carrying an AR or loan document number are left unchanged.
    ''' </summary>
    Private Sub UpdateClient()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idgl4").Value) = True Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Text)
                Exit Sub
            End If


            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Values are written into the grid cells of the current row; the bound row takes
                ' them, and EndEdit then Update saves them.
                With dgvTranDet.CurrentRow
                    If IsDBNull(.Cells("doc_num_loan").Value) = False Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If
                    If IsDBNull(.Cells("doc_num_ar").Value) = False Then
                        'delete tandet_account; idtrandet
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If
                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' Moves the grid cursor to the credit column after the client is set.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the picker is validated, for example on losing focus or during SaveDocument's
    ''' Validate call, its value is replaced by the result of DateValidation.
    ''' </summary>
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
            DateTimePickerDocDate.Validating
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub


    ''' <summary>
    ''' Opens fSelectDocumentUsed for the current document type, then selects the matching entry in
    ''' the local used-number list.
    ''' </summary>
    Private Sub SearchDocument()
        Try

            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim iRowIndex As Integer
                ' Find returns the list index of the first row whose iddoc_num matches, or -1 if
                ' there is none. For example, a match at index 3 sets Position to 3.
                iRowIndex = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)

                ' When the number is not yet in the local list, a row is appended and selected, so
                ' repeating a search for the same number reuses it instead of adding a duplicate.
                If iRowIndex < 0 Then
                    Dim nr2 As DataRow
                    nr2 = myDataSetDocNumUsed.Tables(0).NewRow

                    nr2("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    nr2("doc_num") = fSelectDocumentUsed.doc_num_return
                    nr2("idproject") = ProjectID

                    nr2("iddoc_type") = DocType_ID
                    nr2("used") = True

                    myDataSetDocNumUsed.Tables(0).Rows.Add(nr2)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = iRowIndex
                End If
                dgvTranDet.Focus()
            End If

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            ButtonSearch.Click
        SearchDocument()
    End Sub

    ''' <summary>
    ''' Only an admin can open the printing setup.
    ''' </summary>
    Private Sub ButtonPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            ButtonPrintSetup.Click
        If gbAdminStatus = False Then Exit Sub
        fPrintingSetupJV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Printing needs rights, at least one grid row and a posted document.
    ''' </summary>
    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            ButtonPrintDoc.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        If CheckBoxPosted.Checked = False Then
            MsgBox("Not Posted.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        fPrintingBillingList.doc_num_pass = TextBoxDocNum.Text
        fPrintingBillingList.doc_date_pass = DateTimePickerDocDate.Text

        Dim explanation As String = TextBoxExplanation.Text
        fPrintingBillingList.explanation_pass = explanation

        fPrintingBillingList.idtran_pass = IDTran

        Dim PrintingParameters As PRINTING_PARAMETERS
        PrintingParameters = New PRINTING_PARAMETERS
        ' Parameters are looked up under the key "JOURNAL VOUCHER"; the returned value replaces
        ' the instance created on the line before.
        PrintingParameters = GetPrintingParameters("JOURNAL VOUCHER")

        fPrintingBillingList.starting_line_pass = PrintingParameters.starting_line
        fPrintingBillingList.printing_font_size_pass = PrintingParameters.printing_font_size
        fPrintingBillingList.printing_font_style_pass = PrintingParameters.printing_font

        fPrintingBillingList.entered_by_pass = Trim(TextBoxUser.Text)

        ' A font size equal to its type's default value (Nothing) is taken to mean printing has
        ' not been set up, so the print dialog is not opened.
        If PrintingParameters.printing_font_size <> Nothing Then
            fPrintingBillingList.ShowDialog()
        Else
            MsgBox("Please setup Journal Voucher Printing.", MsgBoxStyle.Information, Text)
        End If

    End Sub

End Class
