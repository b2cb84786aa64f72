' Manages the journal voucher form's documents and the lookups that fill its detail lines. It
' creates a header from an unused document number, saves the header, detail and Exp tables
' together, and lets admins reverse the posted or cancelled flag. It also fills lines from GL,
' client and loan-release pick dialogs. Every routine here except SearchDocument first checks
' gbAdminStatus and AddRight, and the line routines also require a saved header (IDTran not 0) and
' an unposted document. Edits go into the bound DataSets, then EndEdit commits pending edits and
' the matching adapter's Update writes them out; where a key is needed, GetLastID is read right
' after the Update that inserted the row.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranJournalVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates a new voucher header from a number picked in the unused-number dialog, writes it at
    ''' once, records the number as used locally, then opens the first detail line through
    ''' AddTrandetItem.
    ''' </summary>
    Private Sub AddNewDocument()

        Dim iddoc_num As String = Nothing
        Dim doc_num As String = Nothing

        ' The row is created outside the Try so the Catch can still reach it and remove it if
        ' anything fails.
        Dim r = myDataSetTran.Tables(0).NewRow

        Try

            ' Users who are neither admin nor hold AddRight leave silently, with no message.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' The starting number is required because its id, kept in StartingNumber_iddoc_num,
            ' seeds the unused-number search below.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            'REFRESH DOC DATE
            DateTimePickerDocDate.Value = gsSystemDate

            ' The dialog is filtered by document type and starts its search from the chosen
            ' starting number.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then

                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return

                ' A fresh header is neither cancelled nor posted, and its creation date comes from
                ' GetServerDate rather than the local clock.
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

                ' Adding the row, then EndEdit, then Update inserts the header into the database
                ' immediately, before any detail lines exist.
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

                ' MoveLast selects the number row that was just appended, since Rows.Add puts it
                ' at the end.
                myBindingSourceDocNumUsed.MoveLast()

                dgvTranDet.Focus()

                AddTrandetItem()

            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' Update accepts changes on success, so the row is still Added only if the failure
            ' came before or during the insert. For example, a failure in GetServerDate removes
            ' the unsaved row, but a failure after the insert leaves the already written header in
            ' place.
            If r.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(r)
            End If
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Writes the header, detail lines and Exp rows in that order, but only for an unposted
    ''' document that has at least one detail line.
    ''' </summary>
    Private Sub SaveDocument()
        Try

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

            ' EndEdit on all three binding sources moves pending grid and control edits into their
            ' tables, so HasChanges below can see them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()

            myBindingSourceExp.EndEdit()

            ' If any one of the three DataSets changed, all three adapters run Update. An adapter
            ' with no changed rows issues no commands, and the success message appears only when
            ' something was written.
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
    ''' Picks a starting number for the document type, shows it in the text box, and keeps its id
    ''' for AddNewDocument's unused-number search before calling AddNewDocument_Auto.
    ''' </summary>
    Private Sub StartingNumber()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
                AddNewDocument_Auto(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the posted flag, which only an admin may do; AddRight alone is not enough. It asks
    ''' for confirmation and then refreshes which controls are read-only.
    ''' </summary>
    Private Sub UNPostDoc()
        Try

            If gbAdminStatus = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = False Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter does not unpost the
            ' document.
            If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                CheckBoxPosted.Checked = False
                ' EndEdit commits the checkbox change on the header binding before Update writes
                ' the header table.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                UpdateReadOnlyStatus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the cancelled flag after confirmation, following the same admin-only confirm, save
    ''' and refresh steps as UNPostDoc.
    ''' </summary>
    Private Sub UNCancelDoc()
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxCancelled.Checked = False Then
                Exit Sub
            End If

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
    ''' Puts a GL account on the current detail line of a saved, unposted document. It does so only
    ''' when that line has no check, no receivable or loan document number and no GL code yet, so
    ''' each line gets its GL account once through this path.
    ''' </summary>
    Private Sub UpdateGL()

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
            If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idcheck")) = False Then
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

            ' The chosen GL account is written to the bound DataRow, not to the grid cells, so it
            ' is saved through the TranDet adapter below.
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim myCurrentRow As DataRow = CType(myBindingSourceTranDet.Current, DataRowView).Row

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

                ' The line is tied to the current header through IDTran and given the GL id, code
                ' and name returned by the dialog.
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

                ' Example: a line typed into the grid but never saved has a DBNull idtrandet, so
                ' the first Update inserts it, GetLastID supplies its key, and the second Update
                ' stores that key in the row. A line that already has a key is simply written
                ' twice.
                If isNewLine Then
                    myCurrentRow.Item("idtrandet") = GetLastID()
                End If

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myCurrentRow = Nothing

                ' Focus moves to the debit cell of the same row so the amount can be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the client on the current detail line, using the same permission, saved-header, posted
    ''' and loan or receivable checks as UpdateGL. Unlike UpdateGL, it does not check idcheck or an
    ''' existing value, so a client can be replaced.
    ''' </summary>
    Private Sub UpdateClient()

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

            'exit if account kuhaan
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then
                Exit Sub
            End If
            'exit if account kuhaan
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then
                Exit Sub
            End If

            ' The client values are written straight into the grid cells and no adapter Update
            ' runs here, so they reach the database on a later save such as SaveDocument.
            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim myDataGridViewRow As DataGridViewRow = dgvTranDet.CurrentRow

                'DELETE RECORD IN TABLE TRANDET_ACCOUNT AND TRANDET_LOAN IF ANY
                If IsDBNull(myDataGridViewRow.Cells("doc_num_loan").Value) = False Then
                    TrandetLoanDelete(myDataGridViewRow.Cells("idtrandet").Value)
                    myDataGridViewRow.Cells("doc_num_loan") = Nothing
                End If
                'DELETE RECORD IN TABLE TRANDET_ACCOUNT AND TRANDET_LOAN IF ANY
                If IsDBNull(myDataGridViewRow.Cells("doc_num_ar").Value) = False Then
                    TrandetAccountDelete(myDataGridViewRow.Cells("idtrandet").Value)
                    myDataGridViewRow.Cells("doc_num_loan") = Nothing
                End If

                myDataGridViewRow.Cells("idclient").Value = fSelectClient.Idclient_return
                myDataGridViewRow.Cells("client_code").Value = fSelectClient.client_code_return
                myDataGridViewRow.Cells("account_name").Value = fSelectClient.client_name_return

                myDataGridViewRow = Nothing

                ' Focus moves to the gl4_code cell, which suits entering the client first and the
                ' GL account next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("gl4_code", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    ''' <summary>
    ''' Opens the used-number dialog for this document type and moves the DocNumUsed binding to the
    ''' chosen number. If the number is not in the local list yet, it is added there first.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Find returns the position of the matching iddoc_num, or a negative value when
                ' none is found.
                Dim ifound As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If ifound < 0 Then
                    Dim ur = myDataSetDocNumUsed.Tables(0).NewRow
                    ur("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    ur("doc_num") = fSelectDocumentUsed.doc_num_return
                    ur("idproject") = ProjectID
                    ur("iddoc_type") = DocType_ID
                    ur("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(ur)

                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = ifound
                End If

                dgvTranDet.Focus()

            End If
        Catch ex As Exception

            ' Like with * wildcards turns any error message that contains "Column" or "Duplicate"
            ' into a shorter message; every other error is shown as raised.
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

    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ''' <summary>
    ''' Adds one detail line for each net-proceed row of the loan picked in the loan-release dialog,
    ''' then links each new line to its previous loan or account register entry. It finally reloads
    ''' the lines and totals.
    ''' </summary>
    Private Sub UpdateLoanNewRelease()

        ' These objects are created before the Try so the Finally can dispose them on every path,
        ' including the early Exit Sub guards.
        Dim dttemp As New DataTable
        Dim mydatadapter As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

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

            'DELETE INCOMPLETE ENTRY IF ANY
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) = True Then
                    myBindingSourceTranDet.RemoveCurrent()
                    dgvTranDet.Refresh()
                End If
            End If

            If fSelectLoanNewRelease.ShowDialog = Windows.Forms.DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the query runs.
                Windows.Forms.Application.DoEvents()

                Dim selectedIdloan As String = ""
                selectedIdloan = fSelectLoanNewRelease.Idloan_return

                'borrower
                Dim bdoc_num_loan, bclient_code, baccount_name, bgl4code, bgl4name As String
                Dim bdebit, bcredit As Double

                'net proceeds
                Dim netproceed_idloan, doc_num_ar, netproceed_idaccount_register, idgl4, idclient As String

                cmd.Connection = myConn

                ' The LEFT JOINs keep every net-proceed row even when it has no GL, client,
                ' previous loan or account register. The loan id is passed as a parameter rather
                ' than joined into the SQL text.
                cmd.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, c.client_code, c.account_name, tn.debit, tn.credit, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, tn.idaccount_register" _
                & " FROM trandet_netproceed tn" _
                & " LEFT JOIN gl4 g ON tn.idgl4=g.idgl4" _
                & " LEFT JOIN client c ON tn.idclient=c.idclient" _
                & " LEFT JOIN loan l ON tn.idloan_previous=l.idloan" _
                & " LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register" _
                & " LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num" _
                & " LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num" _
                & " WHERE tn.idloan=@idloan"
                cmd.Parameters.AddWithValue("@idloan", selectedIdloan)
                mydatadapter.SelectCommand = cmd
                mydatadapter.Fill(dttemp)

                With dttemp

                    If .Rows.Count > 0 Then

                        ' Each row is inserted on its own, followed immediately by GetLastID, so
                        ' that idtrandet belongs to this line when TrandetLoanAdd or
                        ' TrandetAccountAdd links it.
                        For i = 0 To .Rows.Count - 1

                            ' The gl4 and client columns may be NULL from the LEFT JOINs, so
                            ' appending "" reads an absent value as an empty string.
                            idgl4 = .Rows(i)("idgl4") & ""
                            bgl4code = .Rows(i)("gl4_code") & ""
                            bgl4name = .Rows(i)("gl4_name") & ""
                            idclient = .Rows(i)("idclient") & ""
                            bclient_code = .Rows(i)("client_code") & ""
                            baccount_name = .Rows(i)("account_name") & ""
                            ' Debit and credit are converted directly to Double, without the
                            ' empty-string fallback used for the text columns.
                            bdebit = .Rows(i)("debit")
                            bcredit = .Rows(i)("credit")
                            netproceed_idloan = .Rows(i)("idloan_previous") & ""
                            bdoc_num_loan = .Rows(i)("doc_num_loan") & ""

                            netproceed_idaccount_register = .Rows(i)("idaccount_register") & ""
                            doc_num_ar = .Rows(i)("doc_num_ar") & ""

                            Dim myDataRow As DataRow = myDataSetTranDet.Tables(0).NewRow

                            myDataRow("idtran") = IDTran

                            ' The loan and receivable columns are filled only when the net-proceed
                            ' row references them, and otherwise stay DBNull. UpdateGL and
                            ' UpdateClient test these DBNull values to decide whether a line can
                            ' still be edited.
                            If netproceed_idloan <> "" Then
                                myDataRow("idloan") = netproceed_idloan
                                myDataRow("doc_num_loan") = bdoc_num_loan
                            End If

                            If netproceed_idaccount_register <> "" Then
                                myDataRow("idaccount_register") = netproceed_idaccount_register
                                myDataRow("doc_num_ar") = doc_num_ar
                            End If

                            ' The id columns are skipped when empty so that an empty string is not
                            ' stored as an id, while the code and name columns accept the empty
                            ' text.
                            If idgl4 <> "" Then myDataRow("idgl4") = idgl4
                            myDataRow("gl4_code") = bgl4code
                            myDataRow("gl4_name") = bgl4name
                            If idclient <> "" Then myDataRow("idclient") = idclient
                            myDataRow("client_code") = bclient_code
                            myDataRow("account_name") = baccount_name
                            myDataRow("debit") = bdebit
                            myDataRow("credit") = bcredit

                            myDataSetTranDet.Tables(0).Rows.Add(myDataRow)

                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Dim idtrandet As String = GetLastID()

                            If idtrandet <> 0 Then
                                'add trandet account to table trandet_account'
                                If netproceed_idloan <> "" Then
                                    TrandetLoanAdd(idtrandet, netproceed_idloan)
                                End If
                                If netproceed_idaccount_register <> "" Then
                                    TrandetAccountAdd(idtrandet, netproceed_idaccount_register)
                                End If
                            End If

                        Next

                        ' After the final write, FillData_TranDet reloads the lines from the
                        ' database so the grid shows the stored rows and keys, and RefreshTotals
                        ' recomputes the sums from them.
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        FillData_TranDet(IDTran)

                        RefreshTotals()

                    End If

                End With

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally also restores the normal cursor, including after an early Exit Sub that
            ' ran before the wait cursor was set.
            dttemp.Dispose()
            mydatadapter.Dispose()
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try

    End Sub

End Class
