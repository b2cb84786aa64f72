Imports MySql.Data.MySqlClient

Partial Public Class frmTranSavingsInterest
    Inherits System.Windows.Forms.Form

    Private Sub StartingNumber()
        Try
            'Add record if status allow and display screen for selection
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            ' The document type is set before the dialog is shown so it lists numbers of this
            ' type.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = DialogResult.OK Then
                Me.TextBoxStartingNumber.Text = CStr(fSelectStartingNumber.doc_num_return)
                ' The dialog returns both the visible number and its id. The id is kept for
                ' creating the document.
                StartingNumber_iddoc_num = CStr(fSelectStartingNumber.iddoc_num_return)
                AddNewDocument_Auto(StartingNumber_iddoc_num, Me.TextBoxStartingNumber.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UNPostDoc()
        Try
            'UNPost if status allow and this record is posted
            If Not gbAdminStatus Then Exit Sub
            ' Only a posted document can be unposted. Otherwise nothing changes.
            If Not CheckBoxPosted.Checked Then Exit Sub

            Dim MyAnswer As MsgBoxResult
            MyAnswer = MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Me.Text)

            If MyAnswer = MsgBoxResult.Yes Then
                'Unpost
                CheckBoxPosted.Checked = False
                ' The pending edit on the current header record is committed before the adapter
                ' writes table 0.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                'Update ReadOnly status
                UpdateReadOnlyStatus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UNCancelDoc()
        Try
            'Only admin can uncancel
            If Not gbAdminStatus Then Exit Sub

            'Can be uncancelled by admin or user who has post/cancel right
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            'This record is cancelled
            If Not CheckBoxCancelled.Checked Then
                ' Only a cancelled document can be uncancelled.
                Exit Sub
            End If

            Dim MyAnswer As MsgBoxResult
            MyAnswer = MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Me.Text)

            If MyAnswer = MsgBoxResult.Yes Then
                'Uncancel
                CheckBoxCancelled.Checked = False
                ' The edit is committed so the cleared flag is in the row when Update writes it.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                'Update ReadOnly status
                UpdateReadOnlyStatus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UpdateGL()
        Try
            'Only admin and user who have edit right  can update
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            'Require transaction header to be saved
            If IDTran = 0 Then Exit Sub

            'Cannot update if posted
            'use current value becase there is no old data to copy
            If CheckBoxPosted.Checked Then Exit Sub

            'Cannot update if transaction has no detail
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            'No update is allowed if transaction is from other modules
            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Item("idcheck")) Then Exit Sub

            'Do not update if created by Account Register
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub

            'Do not update if created by Loans Made
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub

            'Do not update if a GL is already set
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("gl4_code").Value) Then Exit Sub

            'Select GL to update
            If fSelectGL.ShowDialog() = DialogResult.OK Then

                Dim drTranDet As DataRow
                drTranDet = CType(myBindingSourceTranDet.Current, DataRowView).Row

                'If this was created by a loan then delete the related entries in trandet_loan
                If Not IsDBNull(drTranDet.Item("doc_num_loan")) Then
                    TrandetLoanDelete(drTranDet.Item("idtrandet"))
                    drTranDet.Item("doc_num_loan") = Nothing
                End If

                'If this was created by Account Register then delete the related entries
                If Not IsDBNull(drTranDet.Item("doc_num_ar")) Then
                    TrandetAccountDelete(drTranDet.Item("idtrandet"))
                    drTranDet.Item("doc_num_loan") = Nothing
                End If

                'Update current row
                drTranDet.Item("idtran") = IDTran
                drTranDet.Item("doc_num_ar") = Nothing
                drTranDet.Item("doc_num_loan") = Nothing
                drTranDet.Item("idgl4") = fSelectGL.Idgl4_return
                drTranDet.Item("gl4_code") = fSelectGL.gl4_code_return
                drTranDet.Item("gl4_name") = fSelectGL.gl4_name_return

                'Save the row
                myBindingSourceTranDet.EndEdit() 'must end edit because some value is assigned programatically
                ' The first save stores the row. A new row then takes its id from GetLastID, saved
                ' again below; a line saved before keeps its own id.
                Dim isNewLine As Boolean = IsDBNull(drTranDet.Item("idtrandet"))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                'Update new row with primary id
                If isNewLine Then drTranDet.Item("idtrandet") = GetLastID()

                'Save the primary id
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' The row reference is released before the cursor moves to the debit cell for
                ' entering the amount.
                drTranDet = Nothing
                'Move cell to debit column
                dgvTranDet.CurrentCell = dgvTranDet("debit", dgvTranDet.CurrentRow.Index)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UpdateClient()
        Try
            'Only admin and user who have edit right  can update
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            'Require transaction header to be saved
            If IDTran = 0 Then Exit Sub

            'Cannot update if posted
            'use current value becase there is no old data to copy
            If CheckBoxPosted.Checked Then Exit Sub

            'Cannot update if transaction has no detail
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            'Do not update if created by Account Register
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub

            'Do not update if created by Loans Made
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub

            'Select Client to update
            If fSelectClient.ShowDialog() = DialogResult.OK Then
                'When updating client, remove the account register and loan links if any because they are mapped to client

                Dim drv As DataGridViewRow
                ' The new client is set only on the grid cells. Nothing in this method calls the
                ' adapter to save it.
                drv = dgvTranDet.CurrentRow

                'If this was created by a loan then delete the related entries in trandet_loan
                If Not IsDBNull(drv.Cells("doc_num_loan").Value) Then
                    TrandetLoanDelete(drv.Cells("idtrandet").Value)
                    drv.Cells("doc_num_loan") = Nothing
                End If

                If Not IsDBNull(drv.Cells("doc_num_ar").Value) Then
                    TrandetAccountDelete(drv.Cells("idtrandet").Value)
                    drv.Cells("doc_num_loan") = Nothing
                End If

                'Update current row with new selection
                'System updates happen automatically, user update must handle manually here, namely GL and Client
                drv.Cells("idclient").Value = fSelectClient.Idclient_return
                drv.Cells("client_code").Value = fSelectClient.client_code_return
                drv.Cells("account_name").Value = fSelectClient.client_name_return
                drv = Nothing
                'Move cell to GL column
                dgvTranDet.CurrentCell = dgvTranDet("gl4_code", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    Private Sub SearchDocument()
        Try
            'Search and possibly add a new record at the end of the bind source
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then
                ' Find returns -1 when the document is not already in the list.
                Dim i As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If i < 0 Then
                    'Insert new document to list if not exist
                    Dim dr As DataRow
                    ' The document row is added to the local list only. Nothing in this method
                    ' writes it to the database.
                    dr = myDataSetDocNumUsed.Tables(0).NewRow
                    dr("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    dr("doc_num") = fSelectDocumentUsed.doc_num_return
                    dr("idproject") = ProjectID
                    dr("iddoc_type") = DocType_ID
                    dr("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(dr)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    'Move to list
                    myBindingSourceDocNumUsed.Position = i
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Errors are matched by message text. "Column" is tested first, so a message
            ' containing both words gets the empty-column text.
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

    Private Sub UpdateLoanNewRelease()
        ' These are created outside the Try so the Finally can dispose them and reset the cursor
        ' on every exit, including the early Exit Sub checks.
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cm As New MySqlCommand

        Try
            'Only admin and user who have edit right  can update
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            'Require transaction header to be saved
            If IDTran = 0 Then Exit Sub

            'Cannot update if posted
            'use current value becase there is no old data to copy
            If CheckBoxPosted.Checked Then Exit Sub

            'Remove empty row, if any, users might highlight the blank row and select loan period
            'Remove empty row so the new entries are added at the end properly
            'This might happen before the auto add row
            If Not (myDataSetTranDet.Tables(0).Rows.Count <= 0) Then
                'Check for blank by checking id, if blank remove the row
                myBindingSourceTranDet.MoveLast()
                ' A null idtrandet on the last row marks a row that was never saved. Removing it
                ' first makes the imported rows follow the saved rows instead of a blank one.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    Me.dgvTranDet.Refresh()
                End If
            End If

            'Select Loans New Release to use
            If fSelectLoanNewRelease.ShowDialog() = DialogResult.OK Then
                ' DoEvents lets the wait cursor appear before the query runs.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                'Initialize variable
                Dim idloan As String = ""
                idloan = CStr(fSelectLoanNewRelease.Idloan_return)

                'Read net proceed entries of the selected loan
                cm.Connection = myConn
                ' The LEFT JOINs keep every net proceed row of the loan even when a GL, client,
                ' loan or account register is not found. In that case the joined columns come back
                ' null. doc_num_loan comes through the previous loan and doc_num_ar through the
                ' account register.
                cm.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, c.client_code, c.account_name, tn.debit, tn.credit, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, tn.idaccount_register FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 LEFT JOIN client c ON tn.idclient=c.idclient LEFT JOIN loan l ON tn.idloan_previous=l.idloan LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num WHERE tn.idloan=@idloan"
                ' The loan id is passed as a parameter rather than joined into the SQL text.
                cm.Parameters.AddWithValue("@idloan", idloan)
                da.SelectCommand = cm
                da.Fill(dt)

                'Add each net proceed row to transaction detail
                With dt
                    If .Rows.Count > 0 Then
                        'Declare variables to hold values
                        Dim ctr As Integer
                        Dim loan_idgl4, loan_gl4_code, loan_gl4_name, loan_idclient, loan_client_code, loan_account_name As String
                        Dim loan_debit, loan_credit As Double
                        Dim doc_num_loan, dt_idloan, doc_num_ar, dt_idaccount_register As String
                        For ctr = 0 To .Rows.Count - 1
                            ' The GL and client fields may be NULL from the LEFT JOINs, so they get
                            ' the same guard and an absent one reads as "".
                            loan_idgl4 = CStr(.Rows(ctr).Item("idgl4") & "")
                            loan_gl4_code = CStr(.Rows(ctr).Item("gl4_code") & "")
                            loan_gl4_name = CStr(.Rows(ctr).Item("gl4_name") & "")
                            loan_idclient = CStr(.Rows(ctr).Item("idclient") & "")
                            loan_client_code = CStr(.Rows(ctr).Item("client_code") & "")
                            loan_account_name = CStr(.Rows(ctr).Item("account_name") & "")
                            loan_debit = CDbl(.Rows(ctr).Item("debit"))
                            loan_credit = CDbl(.Rows(ctr).Item("credit"))

                            ' Appending "" turns DBNull into an empty string, so a missing
                            ' previous loan or account register becomes "". The checks below that
                            ' decide whether to set and link those columns depend on this.
                            dt_idloan = CStr(.Rows(ctr).Item("idloan_previous") & "")
                            doc_num_loan = CStr(.Rows(ctr).Item("doc_num_loan") & "")

                            dt_idaccount_register = CStr(.Rows(ctr).Item("idaccount_register") & "")
                            doc_num_ar = CStr(.Rows(ctr).Item("doc_num_ar") & "")

                            'Create and add new row to dataset
                            Dim drv As DataRow
                            drv = myDataSetTranDet.Tables(0).NewRow
                            ' This ties each imported line to the current header.
                            drv.Item("idtran") = IDTran

                            If Not dt_idloan = "" Then
                                drv.Item("idloan") = dt_idloan
                                drv.Item("doc_num_loan") = doc_num_loan
                            End If


                            If Not dt_idaccount_register = "" Then
                                drv.Item("idaccount_register") = dt_idaccount_register
                                drv.Item("doc_num_ar") = doc_num_ar
                            End If

                            If Not loan_idgl4 = "" Then drv.Item("idgl4") = loan_idgl4
                            drv.Item("gl4_code") = loan_gl4_code
                            drv.Item("gl4_name") = loan_gl4_name
                            If Not loan_idclient = "" Then drv.Item("idclient") = loan_idclient
                            drv.Item("client_code") = loan_client_code
                            drv.Item("account_name") = loan_account_name
                            drv.Item("debit") = loan_debit
                            drv.Item("credit") = loan_credit

                            myDataSetTranDet.Tables(0).Rows.Add(drv)

                            'Save
                            myBindingSourceTranDet.EndEdit()
                            ' Each row is saved as soon as it is added, so GetLastID can be read
                            ' for this row before the next one. The trandet_loan and account links
                            ' need that id.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Dim trandet_idtrandet As String = GetLastID()
                            ' A zero id skips writing both links for this row.
                            If CDbl(trandet_idtrandet) <> 0 Then

                                If Not dt_idloan = "" Then
                                    TrandetLoanAdd(trandet_idtrandet, dt_idloan)
                                End If


                                If Not dt_idaccount_register = "" Then
                                    TrandetAccountAdd(trandet_idtrandet, dt_idaccount_register)
                                End If

                            End If
                        Next

                        'Save
                        myBindingSourceTranDet.EndEdit()
                        ' A final save, then a reload from the database, so the grid shows the
                        ' stored rows and totals include the imported amounts.
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        'Fill
                        FillData_TranDet(IDTran)
                        RefreshTotals()
                    End If
                End With
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cm.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
