' These are the journal voucher form's handlers for its detail lines. They assign a GL account or
' a client to the current line through selection dialogs, pick a used document number, pass header
' and grid data to the print dialog, and import a loan release's net-proceeds lines. They share
' table 0 of myDataSetTranDet, its binding source and its adapter. Each change ends the
' binding-source edit and then calls the adapter's Update to write it to the database. Editing
' routines first require admin or add rights, a nonzero IDTran and an unposted voucher.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranJournalVoucher_View
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets a GL account on a blank line. The line must have no idcheck, AR document, loan document
    ''' or gl4_code, so a line that already has a GL cannot be changed here. The picked GL is stored
    ''' and any client fields are cleared.
    ''' </summary>
    Private Sub UpdateGL()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' This check reads the bound DataRowView, while the checks below read grid cells of
            ' CurrentRow, so both must refer to the same row.
            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Row.Item("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("gl4_code").Value) Then Exit Sub
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                With CType(myBindingSourceTranDet.Current, DataRowView).Row
                    If Not IsDBNull(.Item("doc_num_loan")) Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    If Not IsDBNull(.Item("doc_num_ar")) Then
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If

                    ' The line is reset to a plain GL line. idclient gets DBNull.Value explicitly,
                    ' and the other link and name fields are set to Nothing.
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
                    ' The first Update inserts a line that has no key yet. If idtrandet is still
                    ' null after that save, it is filled from GetLastID and the row is saved
                    ' again, so later deletes and links can use the key.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    If IsDBNull(.Item("idtrandet")) = True Then
                        .Item("idtrandet") = GetLastID()
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' Focus moves to the credit cell of the same line so an amount can be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the client on the current line and requires a GL account to be there first. Unlike
    ''' UpdateGL, it does not check idcheck, it keeps the GL, and it can replace a client that is
    ''' already set.
    ''' </summary>
    Private Sub UpdateClient()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells.Item("idgl4").Value) Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    If Not IsDBNull(.Cells.Item("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells.Item("idtrandet").Value)
                        .Cells.Item("doc_num_loan") = Nothing
                    End If
                    If Not IsDBNull(.Cells.Item("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells.Item("idtrandet").Value)
                        .Cells.Item("doc_num_loan") = Nothing
                    End If

                    ' Values are written through the grid cells into the bound row. EndEdit then
                    ' commits them to the DataTable before the adapter saves.
                    .Cells.Item("idclient").Value = fSelectClient.Idclient_return
                    .Cells.Item("client_code").Value = fSelectClient.client_code_return
                    .Cells.Item("account_name").Value = fSelectClient.client_name_return
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    ''' <summary>
    ''' Before focus leaves the picker, its value is replaced with whatever DateValidation returns.
    ''' </summary>
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ''' <summary>
    ''' Opens the used-document picker filtered by DocType_ID. If the chosen document is already
    ''' listed, it is selected; otherwise a new row marked used for this project and type is
    ''' appended and selected. No adapter save happens here.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Find returns -1 when no row has that iddoc_num, which leads to the append
                ' branch.
                Dim idfound As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If idfound < 0 Then
                    Dim newRow As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    newRow.Item("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    newRow.Item("doc_num") = fSelectDocumentUsed.doc_num_return
                    newRow.Item("idproject") = ProjectID
                    newRow.Item("iddoc_type") = DocType_ID
                    newRow.Item("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(newRow)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = idfound
                End If

                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Errors are classified by wildcard matching on the message text: any message
            ' containing "Column" gets the empty-column notice, and any containing "Duplicate"
            ' gets the duplicate notice.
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

    ''' <summary>
    ''' Only admins may open the setup dialog, which is told to configure the "JOURNAL VOUCHER"
    ''' print type.
    ''' </summary>
    Private Sub ButtonPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not gbAdminStatus Then Exit Sub
        fPrintingSetupJV.printing_type_pass = "JOURNAL VOUCHER"
        fPrintingSetupJV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Collects the header values, the client of the first detail line only, the total credit in
    ''' words and the grid itself, and hands them to the custom print dialog.
    ''' </summary>
    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDoc.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomJV.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomJV.doc_date_pass = DateTimePickerDocDate.Text

        Dim explanation As String = TextBoxExplanation.Text
        fPrintingCustomJV.explanation_pass = explanation

        Dim client_code As String
        ' Appending "" turns a DBNull cell into an empty string, so a line without a client prints
        ' blanks.
        client_code = dgvTranDet.Rows(0).Cells.Item("client_code").Value & ""

        Dim account_name As String
        account_name = dgvTranDet.Rows(0).Cells.Item("account_name").Value & ""

        fPrintingCustomJV.client_code_pass = client_code
        fPrintingCustomJV.account_name_pass = account_name

        Dim amount_in_words As String
        ' The text is converted to Double and back to a string so SpellNumber gets a plain number.
        ' For example, "1,250.50" becomes "1250.5" under a culture that uses comma grouping.
        amount_in_words = SpellNumber(CStr(CDbl(TextBoxTotalCredit.Text)))
        fPrintingCustomJV.amount_in_words_pass = amount_in_words

        fPrintingCustomJV.idtran_pass = IDTran
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        fPrintingCustomJV.dgvTrandet_pass = dgvTranDet

        fPrintingCustomJV.ShowDialog()
    End Sub

    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ''' <summary>
    ''' Imports the net-proceeds lines of a selected loan release as new detail lines. A trailing
    ''' unsaved line is dropped first so it is not saved along with them. Each imported line is
    ''' saved on its own so its new key can be linked to the previous loan or account register. The
    ''' detail table is then reloaded and the totals recomputed.
    ''' </summary>
    Private Sub UpdateLoanNewRelease()
        Dim dtLoan As New DataTable
        Dim adtLoan As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                ' Position is used as an index into the table's Rows, which matches only while the
                ' binding source has no sort or filter. A last row with a null idtrandet has never
                ' been saved, and it is removed.
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    dgvTranDet.Refresh()
                End If
            End If

            If fSelectLoanNewRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DoEvents lets the wait cursor appear before the query runs. The Finally block
                ' restores the cursor on every exit, including the early ones.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim idloan As String = ""
                idloan = fSelectLoanNewRelease.Idloan_return

                cmd.Connection = myConn
                ' Left joins keep a net-proceeds row even when it has no GL, client, previous loan
                ' or account register. In those cases the joined names and document numbers come
                ' back as null.
                cmd.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, " &
                                  "c.client_code, c.account_name, tn.debit, tn.credit, " &
                                  "dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, " &
                               "tn.idaccount_register " &
                               "FROM trandet_netproceed tn " &
                               "LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 " &
                               "LEFT JOIN client c ON tn.idclient=c.idclient " &
                               "LEFT JOIN loan l ON tn.idloan_previous=l.idloan " &
                               "LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register " &
                               "LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num " &
                               "LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num " &
                               "WHERE tn.idloan=@idloan"
                cmd.Parameters.AddWithValue("@idloan", idloan)

                adtLoan.SelectCommand = cmd
                adtLoan.Fill(dtLoan)

                With dtLoan
                    If .Rows.Count > 0 Then
                        Dim i As Integer
                        Dim idloan_previous, idaccount_register As String
                        Dim idgl4, idclient As Object
                        Dim doc_num_loan, doc_num_ar As String
                        Dim gl4_code, gl4_name, client_code, account_name As Object
                        Dim debit, credit As Object

                        For i = 0 To .Rows.Count - 1

                            ' These fields are read as Object, so a null GL, client, debit or
                            ' credit in a net-proceeds row is carried into the new line as DBNull.
                            idgl4 = .Rows(i).Item("idgl4")
                            gl4_code = .Rows(i).Item("gl4_code")
                            gl4_name = .Rows(i).Item("gl4_name")

                            idclient = .Rows(i).Item("idclient")
                            client_code = .Rows(i).Item("client_code")
                            account_name = .Rows(i).Item("account_name")

                            debit = .Rows(i).Item("debit")
                            credit = .Rows(i).Item("credit")

                            ' Appending "" maps DBNull to an empty string, and an empty string
                            ' means no link. For example, a row with a null idloan_previous gets
                            ' no idloan or doc_num_loan and no TrandetLoanAdd call.
                            idloan_previous = .Rows(i).Item("idloan_previous") & ""
                            doc_num_loan = .Rows(i).Item("doc_num_loan") & ""
                            idaccount_register = .Rows(i).Item("idaccount_register") & ""
                            doc_num_ar = .Rows(i).Item("doc_num_ar") & ""

                            Dim newRow As DataRow = myDataSetTranDet.Tables(0).NewRow
                            newRow.Item("idtran") = IDTran
                            If idloan_previous <> "" Then
                                newRow.Item("idloan") = idloan_previous
                                newRow.Item("doc_num_loan") = doc_num_loan
                            End If
                            If idaccount_register <> "" Then
                                newRow.Item("idaccount_register") = idaccount_register
                                newRow.Item("doc_num_ar") = doc_num_ar
                            End If
                            newRow.Item("idgl4") = idgl4
                            newRow.Item("gl4_code") = gl4_code
                            newRow.Item("gl4_name") = gl4_name
                            newRow.Item("idclient") = idclient
                            newRow.Item("client_code") = client_code
                            newRow.Item("account_name") = account_name
                            newRow.Item("debit") = debit
                            newRow.Item("credit") = credit

                            myDataSetTranDet.Tables(0).Rows.Add(newRow)
                            myBindingSourceTranDet.EndEdit()
                            ' Saving inside the loop lets GetLastID return the key of the line
                            ' just inserted. The links are added only when that key is nonzero.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            Dim newidtrandet As String = GetLastID()
                            If newidtrandet <> 0 Then
                                If idloan_previous <> "" Then
                                    TrandetLoanAdd(newidtrandet, idloan_previous)
                                End If
                                If idaccount_register <> "" Then
                                    TrandetAccountAdd(newidtrandet, idaccount_register)
                                End If
                            End If
                        Next
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        ' Reloading from the database replaces the in-memory rows with saved ones
                        ' that carry keys and joined names, and RefreshTotals then recomputes the
                        ' debit and credit sums.
                        FillData_TranDet(IDTran)
                        RefreshTotals()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The locally created table, adapter and command are released on every path, including
            ' exceptions and early exits.
            dtLoan.Dispose()
            adtLoan.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
