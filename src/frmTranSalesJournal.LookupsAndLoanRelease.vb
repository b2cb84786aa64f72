' Handles the detail-grid lookups and status changes for a sales journal form, and bulk-loads a
' released loan's net-proceed lines into the journal. Most actions are gated by the same checks:
' admin or add rights, a saved transaction (IDTran not zero), and an unposted document. Picker
' dialogs return ids, codes and names, which are copied into the current detail row or grid cells.
' Saving follows one pattern throughout: EndEdit on the binding source, then Update through the
' matching adapter. Link tables (loan, account register, cheque number) are written after a detail
' row has its idtrandet key.
Imports System.Data
Imports System.Data.DataTable
Imports MySql.Data.MySqlClient
Partial Public Class frmTranSalesJournal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lets a user with admin or add rights pick a starting number for this document type. On OK it
    ''' shows the number in the textbox and keeps its id, as a string, in StartingNumber_iddoc_num.
    ''' Cancelling leaves both values unchanged.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            'check rights
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' The doc type is passed before ShowDialog so the dialog can offer numbers for this
            ' document type.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog() = DialogResult.OK Then
                TextBoxStartingNumber.Text = CStr(fSelectStartingNumber.doc_num_return)
                StartingNumber_iddoc_num = CStr(fSelectStartingNumber.iddoc_num_return)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Admin only. It clears the posted flag, writes the change to the database at once, then
    ''' refreshes the read-only state so the fields become editable again.
    ''' </summary>
    Private Sub UNPostDoc()
        Try
            'check rights
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = False Then
                Exit Sub
            End If
            ' DefaultButton2 makes No the default, so pressing Enter does not unpost the document.
            If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                CheckBoxPosted.Checked = False
                ' EndEdit pushes the checkbox change into the bound row; without it the adapter's
                ' Update would not see the pending edit.
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                UpdateReadOnlyStatus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as UNPostDoc but for the cancelled flag, and only admins reach the
    ''' prompt.
    ''' </summary>
    Private Sub UNCancelDoc()
        Try
            'check rights
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxCancelled.Checked = False Then
                Exit Sub
            End If
            If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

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
    ''' Assigns a GL account to the current detail row only when that row is plain: it has no
    ''' cheque, no AR document, no loan document and no GL code yet. A row that already has a GL
    ''' code is left untouched here.
    ''' </summary>
    Private Sub UpdateGL()
        Try
            'check rights
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' A non-null idcheck marks the row as tied to a cheque, so its account is not
            ' replaced.
            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idcheck")) Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then
                Exit Sub
            End If

            ' On OK the dialog supplies the GL id, code and name, which are copied into the bound
            ' row.
            If fSelectGL.ShowDialog = DialogResult.OK Then
                Dim drTranDetCurrent As DataRow = CType(myBindingSourceTranDet.Current, DataRowView).Row

                If Not IsDBNull(drTranDetCurrent("doc_num_ar")) Then
                    'delete link between trandet and account_register
                    TrandetAccountDelete(drTranDetCurrent("idtrandet"))
                    drTranDetCurrent("doc_num_loan") = Nothing
                End If

                ' Setting idtran ties a newly added grid row to the transaction currently open.
                drTranDetCurrent("idtran") = IDTran
                drTranDetCurrent("doc_num_ar") = Nothing
                drTranDetCurrent("doc_num_loan") = Nothing
                drTranDetCurrent("idgl4") = fSelectGL.Idgl4_return
                drTranDetCurrent("gl4_code") = fSelectGL.gl4_code_return
                drTranDetCurrent("gl4_name") = fSelectGL.gl4_name_return
                myBindingSourceTranDet.EndEdit()
                ' The first Update inserts or updates the row. If the row still has no idtrandet
                ' afterwards, GetLastID supplies one, and the second Update saves it, so the link
                ' calls below have a key.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                If IsDBNull(drTranDetCurrent("idtrandet")) = True Then
                    drTranDetCurrent("idtrandet") = GetLastID()
                End If
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                'UPDATE TRANDET_DRNUM - add cheque if any
                If IsDBNull(dgvTranDet.CurrentRow.Cells("idtrandet").Value) = False Then
                    With dgvTranDet.CurrentRow
                        'get 'cheque no' if any from previous AR account
                        If IsDBNull(.Cells("charge_num").Value) = False Then
                            Dim strIdTrandet As String = dgvTranDet.CurrentRow.Cells("idtrandet").Value()
                            Trandet_DRNum_Add(strIdTrandet, .Cells("charge_num").Value)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End If
                    End With
                End If

                'change current field/cell
                dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the client on the current detail row, under the same rights, posted and row-count
    ''' guards as UpdateGL, and refuses rows linked to an AR or loan document. It writes only to
    ''' grid cells and calls no adapter Update, so the change stays pending until the form saves
    ''' again.
    ''' </summary>
    Private Sub UpdateClient()
        Try
            'check rights
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then
                Exit Sub
            End If

            If fSelectClient.ShowDialog = DialogResult.OK Then
                With dgvTranDet.CurrentRow

                    'delete link between trandet and loan
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    'delete link between trandet and account_register
                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    ' The dialog's client id, code and name go into the cells, and focus then
                    ' moves to gl4_code so the GL can be picked next.
                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With

                'change current field/cell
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
    ''' Runs DateValidation on the picker value before focus leaves the control, so any later code
    ''' reads the returned date.
    ''' </summary>
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub
    ''' <summary>
    ''' Picks a used document number for this doc type and makes it current in
    ''' myBindingSourceDocNumUsed. A number not yet in the list is appended as a local row marked
    ''' used and selected with MoveLast; a number already listed is selected by position.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then

                'check if existing and select 
                Dim intPosition As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                ' BindingSource.Find returns -1 when no row has that iddoc_num.
                If intPosition < 0 Then
                    Dim drDocNumNew As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    drDocNumNew("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    drDocNumNew("doc_num") = fSelectDocumentUsed.doc_num_return
                    drDocNumNew("idproject") = ProjectID
                    drDocNumNew("iddoc_type") = DocType_ID
                    drDocNumNew("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(drDocNumNew)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = intPosition
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Like checks the message text. A message containing both "Column" and "Duplicate"
            ' gets the empty-column text, because that branch is tested first.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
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
    ''' Copies every trandet_netproceed line of a loan chosen in fSelectLoanNewRelease into the
    ''' transaction's detail rows. Each row is saved as it is added, its new key is read back, and
    ''' the row is linked to any previous loan or account-register entry it settles. Finally the
    ''' grid is reloaded and the totals recomputed.
    ''' </summary>
    Private Sub UpdateLoanNewRelease()
        Dim dt As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            'check rights
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            'delete empty row
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row("idtrandet")) = True Then
                    myBindingSourceTranDet.RemoveCurrent()
                    dgvTranDet.Refresh()
                End If
            End If

            If fSelectLoanNewRelease.ShowDialog = DialogResult.OK Then
                ' DoEvents lets the wait cursor appear before the query starts.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim strIdloan As String = ""
                Dim strClientCode, Client_name As String
                Dim strIdclient As String
                Dim doc_num_loan, doc_num_ar As String
                Dim idaccount_register, idloan_previous As String
                Dim strIdgl4, gl4_code, gl4_name As String
                Dim dblDebit, dblCredit As Double

                strIdloan = fSelectLoanNewRelease.Idloan_return
                myCommand.Connection = myConn
                'ALL BALANCE
                myCommand.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, c.client_code, c.account_name, tn.debit, tn.credit, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, tn.idaccount_register FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 LEFT JOIN client c ON tn.idclient=c.idclient LEFT JOIN loan l ON tn.idloan_previous=l.idloan LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num WHERE tn.idloan=@idloan"
                myCommand.Parameters.AddWithValue("@idloan", strIdloan)
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(dt)
                With dt
                    If .Rows.Count > 0 Then
                        For intCounter = 0 To .Rows.Count - 1
                            ' The GL and client fields may be NULL from the LEFT JOINs, so
                            ' appending "" reads an absent value as an empty string.
                            strIdgl4 = .Rows(intCounter)("idgl4") & ""
                            gl4_code = .Rows(intCounter)("gl4_code") & ""
                            gl4_name = .Rows(intCounter)("gl4_name") & ""
                            strIdclient = .Rows(intCounter)("idclient") & ""
                            strClientCode = .Rows(intCounter)("client_code") & ""
                            Client_name = .Rows(intCounter)("account_name") & ""
                            ' Debit and credit are assigned directly. A NULL value would throw and
                            ' jump to the Catch, and rows inserted by earlier passes of the loop
                            ' stay saved.
                            dblDebit = .Rows(intCounter)("debit")
                            dblCredit = .Rows(intCounter)("credit")

                            idloan_previous = .Rows(intCounter)("idloan_previous") & ""
                            doc_num_loan = .Rows(intCounter)("doc_num_loan") & ""
                            idaccount_register = .Rows(intCounter)("idaccount_register") & ""
                            doc_num_ar = .Rows(intCounter)("doc_num_ar") & ""

                            Dim drTranDetNew As DataRow = myDataSetTranDet.Tables(0).NewRow
                            drTranDetNew("idtran") = IDTran
                            ' The empty-string test stands for a NULL from the join, so loan and
                            ' AR columns are set only when the line actually references them.
                            If idloan_previous <> "" Then
                                drTranDetNew("idloan") = idloan_previous
                                drTranDetNew("doc_num_loan") = doc_num_loan
                            End If
                            If idaccount_register <> "" Then
                                drTranDetNew("idaccount_register") = idaccount_register
                                drTranDetNew("doc_num_ar") = doc_num_ar
                            End If

                            If strIdgl4 <> "" Then drTranDetNew("idgl4") = strIdgl4
                            drTranDetNew("gl4_code") = gl4_code
                            drTranDetNew("gl4_name") = gl4_name

                            If strIdclient <> "" Then drTranDetNew("idclient") = strIdclient
                            drTranDetNew("client_code") = strClientCode
                            drTranDetNew("account_name") = Client_name

                            drTranDetNew("debit") = dblDebit
                            drTranDetNew("credit") = dblCredit
                            ' Each row is inserted right away so that GetLastID reads this row's
                            ' key before the next row is added.
                            myDataSetTranDet.Tables(0).Rows.Add(drTranDetNew)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            'TRANDET_LOAN
                            Dim strIdtrandet As String = GetLastID()
                            ' The string is compared with 0 after VB conversion. For example,
                            ' GetLastID returning "57" for a line with idloan_previous set calls
                            ' TrandetLoanAdd("57", idloan_previous); a result of 0 skips both link
                            ' inserts.
                            If strIdtrandet <> 0 Then
                                If idloan_previous <> "" Then
                                    TrandetLoanAdd(strIdtrandet, idloan_previous)
                                End If
                                If idaccount_register <> "" Then
                                    TrandetAccountAdd(strIdtrandet, idaccount_register)
                                End If
                            End If
                        Next
                        ' After the loop the table is saved once more, then FillData_TranDet
                        ' reloads the detail rows from the database so the grid shows stored keys
                        ' and joined fields, and RefreshTotals recomputes the totals.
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
            dt.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
