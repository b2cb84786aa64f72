' Runs the document actions of this billing transaction form: creating a header from a chosen
' document number, saving, cancelling, unposting, un-cancelling, setting a GL account or client on
' a detail line, finding a used document and starting printing. Most actions first check
' gbAdminStatus or AddRight and the Posted and Cancelled check boxes, so those boxes act as shared
' state that locks a document once it is posted. Edits move from bound controls into the data sets
' through EndEdit on each binding source, and the adapters then write those tables to the
' database. EndEdit has to come before Update, or edits still pending in a control or grid are not
' saved. Most actions catch any error and show its message in a message box instead of passing it
' on.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the cancelled state of the loaded document, for admins only, and does nothing while
    ''' the document is posted or IDTran is 0.
    ''' </summary>
    Private Sub CancelTran()
        If Not gbAdminStatus Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            ' Cancelling below also ticks Posted, and the guard above exits on Posted, so this
            ' un-cancel branch is reached only for a document whose Cancelled flag is set while it
            ' is unposted; it writes only the header table.
            If CheckBoxCancelled.Checked Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' The wait cursor and DoEvents let the cursor repaint before the three adapter
                    ' updates block the UI thread; Finally puts the default cursor back on every
                    ' path.
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxCancelled.Checked = True
                    ' Marking the cancelled document as posted makes save, GL and client changes
                    ' exit early on their Posted check.
                    CheckBoxPosted.Checked = True
                    ' Each binding source is ended before its adapter runs, so grid edits are in
                    ' the tables that get written.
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

    ''' <summary>
    ''' Lets the user pick an unused number for this document type, inserts a header row for it at
    ''' once, then records the number as used in the local used-numbers table.
    ''' </summary>
    Private Sub AddNewDocument()
        Dim doc_num As String = Nothing
        Dim iddoc_num As String = Nothing
        ' The row is created before the Try, so the Catch can read its RowState to undo a failed
        ' insert.
        Dim mrRowTran As DataRow = myDataSetTran.Tables(0).NewRow
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                iddoc_num = CStr(fSelectDocumentUnused.iddoc_num_return)
                doc_num = CStr(fSelectDocumentUnused.doc_num_return)
                ' The number is reserved before the insert, so a later failure has to release it
                ' again in the Catch through DocumentUnUsed.
                DocumentUsed(iddoc_num)

                mrRowTran.Item("idproject") = ProjectID
                mrRowTran.Item("iddoc_num") = iddoc_num
                mrRowTran.Item("idusers") = gsUserID
                mrRowTran.Item("iddoc_type") = DocType_ID
                ' The date comes from the server and is then passed through DateValidation, the
                ' same rule the picker's Validating handler applies; the adjusted picker value is
                ' what the row stores.
                DateTimePickerDocDate.Value = GetServerDate()
                DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
                mrRowTran.Item("doc_date") = DateTimePickerDocDate.Value
                mrRowTran.Item("cancelled") = False
                mrRowTran.Item("posted") = False
                mrRowTran.Item("date_created") = GetServerDate()
                mrRowTran.Item("update_tag") = False
                'add new row
                myDataSetTran.Tables(0).Rows.Add(mrRowTran)
                myBindingSourceTran.EndEdit()
                ' After a successful Update the adapter accepts the changes, so the row becomes
                ' Unchanged and the Catch neither removes it nor releases its number.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                'get the last inserted id
                Dim lastID As String = GetLastID()
                'mark the document number as used
                Dim mrRowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                ' This row is only added to the local used-numbers table; nothing in this method
                ' writes that table to the database. MoveLast then positions the binding source on
                ' the new row.
                mrRowDocNumUsed.Item("iddoc_num") = iddoc_num
                mrRowDocNumUsed.Item("doc_num") = doc_num
                mrRowDocNumUsed.Item("idproject") = ProjectID
                mrRowDocNumUsed.Item("iddoc_type") = DocType_ID
                mrRowDocNumUsed.Item("used") = True
                myDataSetDocNumUsed.Tables(0).Rows.Add(mrRowDocNumUsed)
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus() ' return focus to dgv
            End If
        Catch ex As Exception
            ' The error text is matched with Like wildcards: a message that contains "Column",
            ' such as a column that must not be empty, gets the empty-column hint, and one that
            ' contains "Duplicate" gets the duplicate hint.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
            ' Drop the unsaved header row so a later Update on this table does not try to insert
            ' it again. A header already saved keeps its number.
            If mrRowTran.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(mrRowTran)
            ' A row removed above and a row never added are both Detached, so either case calls
            ' DocumentUnUsed; a header already saved is Unchanged and skips this.
            If mrRowTran.RowState = DataRowState.Detached Then DocumentUnUsed(iddoc_num)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending edits to the header, detail, billing-detail and expense tables, only for an
    ''' unposted document that has at least one detail line.
    ''' </summary>
    Private Sub SaveDocument()
        Try

            If CheckBoxPosted.Checked Then Exit Sub
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Validate runs control validation, such as the date picker's Validating handler, so
            ' corrected values are in the controls before the binding sources are ended.
            Me.Validate()
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            myBindingSourceBillingDetails.EndEdit()
            ' If any one of the four data sets has changes, all four adapters run; an adapter
            ' Update on a table with no changes writes nothing, and with no changes at all the
            ' success message is not shown.
            If myDataSetExp.HasChanges() Or myDataSetTran.HasChanges() Or myDataSetBillingDetails.HasChanges() Or myDataSetTranDet.HasChanges() Then
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            ' Only set to True here and never cleared by this method, so a caller can check it
            ' after calling SaveDocument.
            SaveFailed = True
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Follows the same flow as AddNewDocument, but the number comes from the starting-number
    ''' dialog and the document date keeps the picker's current value, only passed through
    ''' DateValidation, instead of the server date.
    ''' </summary>
    Private Sub StartingNumber()
        Dim doc_num As String = Nothing
        Dim iddoc_num As String = Nothing
        Dim mrRowTran As DataRow = myDataSetTran.Tables(0).NewRow
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the form repaint after the dialog closes and before the database
                ' work starts.
                Application.DoEvents()
                iddoc_num = CStr(fSelectStartingNumber.iddoc_num_return)
                doc_num = CStr(fSelectStartingNumber.doc_num_return)
                DocumentUsed(iddoc_num)

                mrRowTran.Item("idproject") = ProjectID
                mrRowTran.Item("iddoc_num") = iddoc_num
                mrRowTran.Item("idusers") = gsUserID
                mrRowTran.Item("iddoc_type") = DocType_ID
                DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
                mrRowTran.Item("doc_date") = DateTimePickerDocDate.Value
                mrRowTran.Item("cancelled") = False
                mrRowTran.Item("posted") = False
                mrRowTran.Item("date_created") = GetServerDate()
                mrRowTran.Item("update_tag") = False
                'add new row
                myDataSetTran.Tables(0).Rows.Add(mrRowTran)
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                'get the last inserted id
                Dim lastID As String = GetLastID()
                'mark the document number as used
                Dim mrRowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                mrRowDocNumUsed.Item("iddoc_num") = iddoc_num
                mrRowDocNumUsed.Item("doc_num") = doc_num
                mrRowDocNumUsed.Item("idproject") = ProjectID
                mrRowDocNumUsed.Item("iddoc_type") = DocType_ID
                mrRowDocNumUsed.Item("used") = True
                myDataSetDocNumUsed.Tables(0).Rows.Add(mrRowDocNumUsed)
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus() ' return focus to dgv
            End If
        Catch ex As Exception
            ' Unlike AddNewDocument, every error here is shown with its raw message.
            MsgBox(ex.Message)
            If mrRowTran.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(mrRowTran)
            ' iddoc_num stays Nothing if the failure comes before the dialog returns a number, and
            ' the IsNot Nothing check keeps a number that was never reserved from being released.
            If mrRowTran.RowState = DataRowState.Detached AndAlso iddoc_num IsNot Nothing Then DocumentUnUsed(iddoc_num)
        End Try
    End Sub

    ''' <summary>
    ''' Admin-only: clears Posted and saves only the header. DefaultButton2 makes No the default
    ''' answer, so pressing Enter does not unpost.
    ''' </summary>
    Private Sub UNPostDoc()
        Try
            If Not gbAdminStatus Then Exit Sub
            If Not CheckBoxPosted.Checked Then Exit Sub
            If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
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
    ''' Clears only the Cancelled flag and leaves Posted as it is, so a document cancelled by
    ''' CancelTran, which also set Posted, stays locked until it is unposted as well.
    ''' </summary>
    Private Sub UNCancelDoc()
        Try
            If Not gbAdminStatus Then Exit Sub
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If Not CheckBoxCancelled.Checked Then Exit Sub
            If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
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
    ''' Sets a GL account from fSelectGL on the current detail line, only on an unposted document
    ''' and only when the line has no check id, no AR or loan document number and no GL code yet, so
    ''' it fills in an account but never replaces one.
    ''' </summary>
    Private Sub UpdateGL()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row.Item("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub
            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim mrRow As DataRow = CType(myBindingSourceTranDet.Current, DataRowView).Row
                If Not IsDBNull(mrRow.Item("doc_num_loan")) Then
                    TrandetLoanDelete(CStr(mrRow.Item("idtrandet")))
                    mrRow.Item("doc_num_loan") = Nothing
                End If
                If Not IsDBNull(mrRow.Item("doc_num_ar")) Then
                    TrandetAccountDelete(CStr(mrRow.Item("idtrandet")))
                    mrRow.Item("doc_num_loan") = Nothing
                End If
                ' The line is tied to the current header through IDTran, and its client fields are
                ' cleared along with the AR and loan links.
                mrRow.Item("idtran") = IDTran
                mrRow.Item("doc_num_ar") = Nothing
                mrRow.Item("doc_num_loan") = Nothing
                mrRow.Item("idgl4") = fSelectGL.Idgl4_return
                mrRow.Item("idclient") = DBNull.Value
                mrRow.Item("client_code") = Nothing
                mrRow.Item("account_name") = Nothing
                mrRow.Item("gl4_code") = fSelectGL.gl4_code_return
                mrRow.Item("gl4_name") = fSelectGL.gl4_name_return
                myBindingSourceTranDet.EndEdit()
                ' The first Update inserts a new line, so GetLastID can then read the id of that
                ' insert; the second Update writes the id stored on the row.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                Dim idtrandet As String = GetLastID()
                ' Only a line not saved before (no idtrandet) is given the id from GetLastID.
                If IsDBNull(mrRow.Item("idtrandet")) Then
                    mrRow.Item("idtrandet") = idtrandet
                End If
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                mrRow = Nothing
                ' Moves the grid cursor to the credit cell of the same row, ready for the amount
                ' to be entered.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index) ' set the current cell back to 'credit'
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a client from fSelectClient on the current detail line. The line needs a GL account
    ''' first and is skipped if it has an AR or loan number. Unlike UpdateGL, it writes through the
    ''' grid cells and can replace a client already set.
    ''' </summary>
    Private Sub UpdateClient()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idgl4").Value) Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub

            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim rwCurrent As DataGridViewRow = dgvTranDet.CurrentRow
                If Not IsDBNull(rwCurrent.Cells("doc_num_loan").Value) Then
                    TrandetLoanDelete(CStr(rwCurrent.Cells("idtrandet").Value))
                    rwCurrent.Cells("doc_num_loan") = Nothing
                End If
                If Not IsDBNull(rwCurrent.Cells("doc_num_ar").Value) Then
                    TrandetAccountDelete(CStr(rwCurrent.Cells("idtrandet").Value))
                    rwCurrent.Cells("doc_num_loan") = Nothing
                End If
                ' Values set on the grid cells reach the bound row; EndEdit then commits them to
                ' the table before Update.
                rwCurrent.Cells("idclient").Value = fSelectClient.Idclient_return
                rwCurrent.Cells("client_code").Value = fSelectClient.client_code_return
                rwCurrent.Cells("account_name").Value = fSelectClient.client_name_return
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                rwCurrent = Nothing
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index) 'set to credit
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Whenever the picker is validated, including through Me.Validate in SaveDocument, its value
    ''' is passed through DateValidation.
    ''' </summary>
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ''' <summary>
    ''' Picks a used document number. If that number is already in the local used-numbers table, the
    ''' binding source moves to it; otherwise a local row marked as used is added and selected.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Find returns the row index, or -1 when no row matches; for example, a number on
                ' the third row returns 2 and Position becomes 2.
                Dim rowcount As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If rowcount < 0 Then
                    Dim mrRowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    mrRowDocNumUsed.Item("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    mrRowDocNumUsed.Item("doc_num") = fSelectDocumentUsed.doc_num_return
                    mrRowDocNumUsed.Item("idproject") = ProjectID
                    mrRowDocNumUsed.Item("iddoc_type") = DocType_ID
                    mrRowDocNumUsed.Item("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(mrRowDocNumUsed)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = rowcount
                End If
                dgvTranDet.Focus() 'return focus to dgv
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    Private Sub ButtonPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintSetup.Click
        fImportBillingColumn.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints only a posted document with at least one grid row, passing the header values and the
    ''' printing parameters stored under "JOURNAL VOUCHER" to the print form.
    ''' </summary>
    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDoc.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub
        If Not CheckBoxPosted.Checked Then
            MsgBox("Not Posted.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        fPrintingBillingList.doc_num_pass = TextBoxDocNum.Text
        fPrintingBillingList.doc_date_pass = DateTimePickerDocDate.Text
        Dim explanation As String = TextBoxExplanation.Text
        fPrintingBillingList.explanation_pass = explanation
        fPrintingBillingList.idtran_pass = IDTran
        Dim PrintParam As PRINTING_PARAMETERS = Nothing
        PrintParam = GetPrintingParameters("JOURNAL VOUCHER")
        fPrintingBillingList.starting_line_pass = PrintParam.starting_line
        fPrintingBillingList.printing_font_size_pass = PrintParam.printing_font_size
        fPrintingBillingList.printing_font_style_pass = PrintParam.printing_font
        fPrintingBillingList.entered_by_pass = Trim(TextBoxUser.Text)
        ' If the font size equals Nothing, which is the default value of its type (such as 0 for a
        ' number), printing is treated as not set up and the print form is not opened.
        If PrintParam.printing_font_size <> Nothing Then
            fPrintingBillingList.ShowDialog()
        Else
            MsgBox("Please setup Journal Voucher Printing.", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub
End Class
