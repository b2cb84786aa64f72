Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashDisbursementCheck_View

    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDoc.Click
        ' fPrintingCustomCV goes in as a plain Object, and PrintVoucher sets its *_pass members
        ' late-bound, so any screen passed here must expose every one of those members or the call
        ' fails at run time.
        PrintVoucher(fPrintingCustomCV)
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub CheckBoxPosted_Click(sender As Object, e As EventArgs) Handles CheckBoxPosted.Click
        PostTran()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub DateTimePickerDocDate_Validating(sender As Object, e As CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' Whatever date the user picked is replaced by what DateValidation returns. e.Cancel is
        ' never set, so focus can always leave the picker even when the date was changed.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub ToolStripButtonPayee_Click(sender As Object, e As EventArgs) Handles ToolStripButtonPayee.Click
        ' SelectPayee writes to the check row at the check binding source's position, so the check
        ' selected in dgvCheck is the one that receives the payee.
        SelectPayee()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub StartingNumber()
        Try
            ' A user with neither admin status nor AddRight gets no picker, so
            ' TextBoxStartingNumber stays as it was; AddNewDocument refuses to open a document
            ' while that box is blank.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' The picker gets this screen's document type before it opens, so the returned number
            ' belongs to DocType_ID.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The number and its id are both kept: the text is what AddNewDocument tests for
                ' blank, and StartingNumber_iddoc_num is handed to the unused-number picker as
                ' iddoc_num_search_pass.
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Private Sub AddCheckItem()

        Try
            ' Adding a check needs rights, a saved header (IDTran not 0), an unposted document and
            ' at least one detail line, because the new check copies its client from a line.
            If Not (gbAdminStatus = True Or AddRight = True) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A new check is refused while the last check still has no bank of ours, so at most one
            ' check lacks its bank.
            If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                myBindingSourceCheck.MoveLast()
                If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_our")) Then
                    Exit Sub
                End If
            End If

            ' Moving the line binding source to position 0 makes the first line the grid's current
            ' row, so the client and account name copied below come from the first line, not from
            ' the line the user had selected.
            myBindingSourceTranDet.Position() = 0

            ' With no client on the first line the check would have no client, so the user is told
            ' and nothing is added.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' A non-numeric total makes CType throw, and the Catch below shows the error.
            ' A voucher pays out its debit lines, so the check needs a debit total.
            Dim total_debit As Double = CType(TextBoxTotalDebit.Text, Double)
            If total_debit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                ' The new check is a placeholder: number NONE, server date, zero amount
                ' (UpdateChecks later sets the amount from the linked credit lines), the company
                ' name cut to 30 characters as payee, and not deposited. idbank_our is left empty,
                ' which blocks the next AddCheckItem until a bank is chosen for this one.
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                ' The cursor lands on check_number so the placeholder NONE can be overwritten
                ' right away; RefreshTotals then brings the totals up to date with the new row.
                dgvCheck.CurrentCell = dgvCheck.Item("check_number", dgvCheck.CurrentRow.Index)
                dgvCheck.Focus()
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub UpdateReadOnlyStatus()
        Try
            ' A posted document locks the amount columns of both grids, the check_in column, the
            ' explanation and the date picker.
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Gold
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                dgvCheck.Columns("date_calendar").ReadOnly = True
                dgvCheck.Columns("check_amount").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                DateTimePickerDocDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.White
                ' In an unposted document the debit, credit, check date and check amount columns
                ' follow the rights: editable for admins or users with AddRight, read-only for
                ' everyone else. check_in is set read-only only in the posted branch and is not
                ' set back here.
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                    dgvCheck.Columns("date_calendar").ReadOnly = True
                    dgvCheck.Columns("check_amount").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                    dgvTranDet.Columns("credit").ReadOnly = False
                    dgvCheck.Columns("date_calendar").ReadOnly = False
                    dgvCheck.Columns("check_amount").ReadOnly = False
                End If

                ' The explanation is editable only when it already holds text, so an empty
                ' explanation stays read-only even in an unposted document.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If

                DateTimePickerDocDate.Enabled = True
            End If

            ' Gold marks a ticked box and white an unticked one, for both Cancelled and Posted.
            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Gold
            Else
                CheckBoxCancelled.ForeColor = Color.White
            End If

            ' This step runs last and overrides the date picker state set above: outside initial
            ' mode the date is disabled even for an unposted document, and in initial mode it is
            ' enabled even for a posted one.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranZALVATIA_View)
    Private Sub AddTrandetItem()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            ' With no header key there is no document to attach a line to.
            If IDTran = Nothing Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                'goto last row
                myBindingSourceTranDet.MoveLast()
                'last row idgl4 is null . cant add another row
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idgl4")) = True Then
                    Exit Sub
                End If
            End If

            ' A new line starts with zero debit and credit and no GL account; the idgl4 test above
            ' keeps at most one such blank line at the end of the table.
            Dim myRow As DataRow
            myRow = myDataSetTranDet.Tables(0).NewRow
            myRow("idtran") = IDTran
            myRow("debit") = "0"
            myRow("credit") = "0"

            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            myBindingSourceTranDet.MoveLast()
            ' The cursor moves to the new line's doc_num_loan cell, on the grid's current row
            ' after MoveLast.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub UpdateClient()
        Try
            ' Changing a line's client needs rights, a saved and unposted document, and at least
            ' one line.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' The line must already carry a GL account; a line tied to an account register or a
            ' loan keeps the client it got from there and is refused.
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

                    ' The client chosen in the picker is written into the grid cells of the
                    ' current row; EndEdit commits them to the bound row and Update saves the line
                    ' at once.
                    .Cells.Item("idclient").Value = fSelectClient.Idclient_return
                    .Cells.Item("client_code").Value = fSelectClient.client_code_return
                    .Cells.Item("account_name").Value = fSelectClient.client_name_return
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' The cursor moves to the credit cell of the same line, ready for the amount.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub AddNewDocument()
        Dim row As DataRow

        ' The row is created before the Try so the Catch can still see it and remove it when
        ' anything below fails.
        row = myDataSetTran.Tables(0).NewRow()

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub


            ' A starting number is required first: its id, StartingNumber_iddoc_num, is what the
            ' unused-number picker searches from.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim Doc_num As String = Nothing
            Dim iddoc_num As String = Nothing

            ' The picker is given the document type and the starting number id; cancelling it
            ' leaves no header row added.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                Doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            row("idproject") = ProjectID
            row("iddoc_num") = iddoc_num
            row("idusers") = gsUserID
            row("iddoc_type") = DocType_ID

            ' The date comes from the server clock and is then run through DateValidation, the
            ' same rule the picker's Validating handler applies.
            DateTimePickerDocDate.Value = GetServerDate()
            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            row("doc_date") = DateTimePickerDocDate.Value
            row("cancelled") = False
            row("posted") = False
            row("date_created") = GetServerDate()
            row("update_tag") = False
            row("summary") = False

            ' The header row is added and saved at once, so it exists in the database before any
            ' line is started below.
            myDataSetTran.Tables(0).Rows.Add(row)

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim IDNEW As String = GetLastID()

            Dim row_docnum As DataRow

            ' The chosen number is recorded as used by adding a row with the same id, number,
            ' project and type to myDataSetDocNumUsed.
            row_docnum = myDataSetDocNumUsed.Tables(0).NewRow()
            row_docnum("iddoc_num") = iddoc_num
            row_docnum("doc_num") = Doc_num
            row_docnum("idproject") = ProjectID
            row_docnum("iddoc_type") = DocType_ID
            row_docnum("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(row_docnum)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            ' Focus goes to the lines grid and a first blank line is started; AddTrandetItem
            ' applies its own rights, IDTran and posted checks.
            AddTrandetItem()


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' Only a header still in the Added state is removed. Once Update has saved it, its
            ' state is Unchanged and the row stays in the table even if a later step failed.
            If row.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(row)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub UpdateLoanNewRelease()
        Dim dtLoan As New DataTable
        Dim adtLoan As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub

            ' A last line with no idtrandet has never been saved, such as the blank line
            ' AddTrandetItem leaves; it is dropped so it does not sit among the imported lines.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    dgvTranDet.Refresh()
                End If
            End If

            If fSelectLoanNewRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor show before the query runs.
                Application.DoEvents()

                Dim idloan As String = ""
                idloan = fSelectLoanNewRelease.Idloan_return

                cmd.Connection = myConn
                ' The query reads the net-proceeds lines of the chosen loan with their GL and
                ' client, plus the document numbers of the previous loan and account register.
                ' Each join is a LEFT JOIN, so a net-proceeds line with no GL, client, previous
                ' loan or register is still returned, with NULL in those columns.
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
                ' The loan id is bound as a parameter, not joined into the SQL text.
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

                            ' Appending "" turns DBNull into an empty string, so an empty
                            ' idloan_previous or idaccount_register below means the line has no
                            ' such link.
                            idloan_previous = .Rows(i).Item("idloan_previous") & ""
                            doc_num_loan = .Rows(i).Item("doc_num_loan") & ""
                            idaccount_register = .Rows(i).Item("idaccount_register") & ""
                            doc_num_ar = .Rows(i).Item("doc_num_ar") & ""

                            Dim newRow As DataRow = myDataSetTranDet.Tables(0).NewRow
                            newRow.Item("idtran") = IDTran
                            ' The loan and register columns are filled only when the net-proceeds
                            ' line has that link; otherwise they stay DBNull on the new line.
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

                            ' Each line is saved on its own before the next is built, so the
                            ' GetLastID read just after belongs to this line and can be used to
                            ' link it.
                            myDataSetTranDet.Tables(0).Rows.Add(newRow)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            Dim newidtrandet As String = GetLastID()
                            ' A zero id skips both linking calls; the line stays saved, but
                            ' without its loan or register link.
                            If newidtrandet <> 0 Then
                                If idloan_previous <> "" Then
                                    TrandetLoanAdd(newidtrandet, idloan_previous)
                                End If
                                If idaccount_register <> "" Then
                                    TrandetAccountAdd(newidtrandet, idaccount_register)
                                End If
                            End If
                        Next
                        ' After the loop the lines are reloaded from the database by
                        ' FillData_TranDet, so the grid shows the saved rows with their ids, and
                        ' the totals are recomputed.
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
            ' The temporary table, adapter and command are disposed and the cursor restored on
            ' every path, including the early exits and errors.
            dtLoan.Dispose()
            adtLoan.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub Notes()
        Try
            Dim objfrmHelp As New frmHelp

            ' The notes page is read from a Notes folder under the program's start-up path; a new
            ' window opens on every call, with no search for one already open.
            objfrmHelp.url_wp = Application.StartupPath & "\Notes\Citrus4_CashDisbursement.htm"
            objfrmHelp.Text = "Cash Disbursement Notes"

            objfrmHelp.MdiParent = MDIParent1
            objfrmHelp.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub F1Help()
        Try
            ' A help window already open with this title is brought to the front instead of
            ' opening a second one.
            For Each mdichild As Form In MDIParent1.MdiChildren
                If mdichild.Text = "How to Receive Collection" Then
                    mdichild.BringToFront()
                    Return
                End If
            Next

            ' The help page is loaded from a file under the program's start-up path and shown as a
            ' child of the main window.
            Dim fhelp As New frmHelp
            fhelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fhelp.Text = "How to Receive Collection"
            fhelp.MdiParent = MDIParent1
            fhelp.Show()
            fhelp.Focus()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each mdichild As Form In MDIParent1.MdiChildren
            If mdichild.Text = "Collection Hot Keys" Then
                mdichild.BringToFront()
                Return
            End If
        Next

    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub UpdateAccountReference()
        Dim xrow As Integer
        Dim lastID As String
        '
        Try
            'Check Rights
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            '
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            '
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Only a blank line qualifies: one that is not tied to a check and has no register
            ' reference, no loan reference and no GL code yet.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = False Then Exit Sub
            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                xrow = dgvTranDet.Rows.Count - 1
                ' The register's document number, GL account and client are written into the line
                ' at the binding source's position, which is the current grid row.
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = fSelectAccountRegister.doc_num_return
                    .Item("idgl4") = fSelectAccountRegister.Idgl4_return
                    .Item("idclient") = fSelectAccountRegister.idclient_return
                    .Item("client_code") = fSelectAccountRegister.client_code_return
                    .Item("account_name") = fSelectAccountRegister.client_name_return
                    .Item("gl4_code") = fSelectAccountRegister.gl4_code_return
                    .Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                    'just renew
                    .Item("idcheck") = DBNull.Value
                    .Item("doc_num_loan") = Nothing
                    ' Read before the save, while the row still shows whether it was ever stored:
                    ' a new line has no idtrandet yet.
                    Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                    myBindingSourceTranDet.EndEdit()
                    'must:
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    ' A line saved before keeps its own idtrandet: its save was an UPDATE, the last insert id is stale.
                    If isNewLine Then lastID = GetLastID() Else lastID = .Item("idtrandet") 'IDENTITY row inserted
                    '
                    If lastID <> 0 Then
                        ' The line is linked to the chosen account register through its idtrandet;
                        ' with a zero id nothing is linked.
                        TrandetAccountAdd(lastID, fSelectAccountRegister.idaccount_register_return)
                    End If
                    ' The key is written back into the row, and the second Update saves the row
                    ' with it.
                    .Item("idtrandet") = lastID
                    myBindingSourceTranDet.EndEdit()
                    'must:
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' The cursor moves to debit, since a register line is usually paid out on the
                ' debit side.
                dgvTranDet.CurrentCell = dgvTranDet("debit", dgvTranDet.CurrentRow.Index)
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub SaveDocument()
        Try
            ' A posted document is never saved here, and nothing is saved without rights or with
            ' no lines.
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' All four binding sources end their edits first, so a value still being typed in a
            ' grid counts in HasChanges below and is saved.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or _
                myDataSetTran.HasChanges = True Or _
                myDataSetTranDet.HasChanges = True Or _
                myDataSetCheck.HasChanges = True Then

                ' Header, lines, checks and the fourth set are saved in this order; each adapter
                ' writes only its own table's changes.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                ' The success message appears only when something had changed; with no changes the
                ' method ends quietly.
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub SelectPayee()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' With no check rows there is nothing to set a payee on.
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    ' The chosen client becomes both the check's idclient and its payee, on the
                    ' check at the binding source's position.
                    .Rows(myBindingSourceCheck.Position)("idclient") = fSelectClient.Idclient_return
                    .Rows(myBindingSourceCheck.Position)("payee") = fSelectClient.client_name_return

                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    ' A check that was just inserted takes its key from GetLastID into
                    ' idcheck_out. A check saved before keeps its key, since after an UPDATE the
                    ' last insert id would belong to another row.
                    If IsDBNull(.Rows(myBindingSourceCheck.Position)("idcheck_out")) = True Then
                        .Rows(myBindingSourceCheck.Position)("idcheck_out") = GetLastID()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    ''' <summary>
    ''' Links the current detail line to the current check and recomputes the check amount. It needs
    ''' add rights (unless admin), a saved transaction that is not posted, at least one check and
    ''' one detail line, and a check type on the check.
    ''' </summary>
    Private Sub UpdateChecks()
        '1
        If gbAdminStatus = False Then
            If AddRight = False Then Exit Sub
        End If
        '2
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' Only a line with a positive credit can be tied to a check: a line with credit 0 or below
        ' is refused.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        '''
        Dim idclient_in As String = Nothing
        Dim account_name_in As String = Nothing
        Dim amount As Double = 0
        Dim check_type As String = Nothing
        Dim idcheck_in As String = Nothing
        Dim i_idcheck As String = Nothing
        Dim ii As Integer
        '
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            ' A check with no check_type cannot take lines; the message asks for the bank and
            ' branch that supply it.
            If IsDBNull(.Item("check_type")) = True Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Text)
                Exit Sub
            Else
                check_type = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("check_type")
            End If
            'Pass for re-updating later checks when sudden reposition of biding source to key events and key values
            If IsDBNull(.Item("idclient")) = False Then idclient_in = .Item("idclient")
            If IsDBNull(.Item("idcheck_in")) = False Then idcheck_in = .Item("idcheck_in")
        End With
        '''
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            If IsDBNull(.Item("idclient")) = True Then
                MsgBox("No client found.", MsgBoxStyle.Information, Text)
                Exit Sub
            Else
                ' A check takes the client of the first line linked to it, and every later line
                ' must have the same client. For example, a check already holding client 12
                ' refuses a line of client 15 with "Client is not the same."
                If idclient_in = Nothing Then
                    idclient_in = .Item("idclient")
                Else
                    If Not idclient_in = .Item("idclient") Then
                        MsgBox("Client is not the same.", MsgBoxStyle.Information, Text)
                        Exit Sub
                    End If
                End If
            End If
            ' The line's check_in column records the check type of the check it is now paid by.
            account_name_in = .Item("account_name")
            .Item("check_in") = check_type
        End With
        'First Check
        '''
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            ' The check's amount is set to zero here and recomputed from its linked lines further
            ' down.
            .Item("idclient") = idclient_in
            .Item("account_name") = account_name_in
            .Item("check_amount") = amount
            '
            myBindingSourceCheck.EndEdit()
            ' The check is saved before its key is read, so a new check has a database key to hand
            ' to the line.
            myAdapterCheck.Update(myDataSetCheck.Tables(0))
            'get the join check: the check's own key (idcheck_out), which the lines' idcheck holds. The
            'check adapter loads idcheck_in as NULL, so a check saved earlier has none yet, and after its
            'UPDATE the last insert id is stale.
            If IsDBNull(.Item("idcheck_out")) Then i_idcheck = GetLastID() Else i_idcheck = .Item("idcheck_out")
            ' idcheck_in is filled only when empty and the key is nonzero; the lines' idcheck is
            ' matched against this value.
            If idcheck_in = Nothing AndAlso i_idcheck <> 0 Then
                .Item("idcheck_in") = i_idcheck
                idcheck_in = i_idcheck
            End If
        End With
        'Second Tran Det
        '''
        With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            ' The current line is tied to the check by copying the check's idcheck_in into the
            ' line's idcheck.
            .Item("idcheck") = idcheck_in
        End With
        ''''''''''''''''''''''''''''''
        'Start Set of Amount - Depend on Item
        ''''''''''''''''''''''''''''''
        With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
            If idcheck_in <> Nothing Then
                ' Find confirms that at least one line carries this idcheck; the check amount is
                ' then the sum of credit over all lines with that idcheck. For example, lines with
                ' credits 1,500 and 2,000 on the same check give a check amount of 3,500.
                ii = myBindingSourceTranDet.Find("idcheck", idcheck_in)
                If ii >= 0 Then
                    amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)
                    .Item("check_amount") = amount
                End If
            End If
        End With
        ''
        RefreshTotals()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    ''' <summary>
    ''' Recomputes the amount of the check whose idcheck_in matches, after a linked detail line has
    ''' changed. An empty id does nothing.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        ' An empty id has no check to match, so nothing is recomputed and the totals are not
        ' refreshed.
        If idcheck_in = Nothing Then Exit Sub
        Dim ii As Integer
        Dim amount As Double
        Dim atstart As Boolean = myDataSetCheck.Tables(0).Rows.Count > 0
        ' Find also moves the check binding source, so the matching check becomes the current
        ' check as a side effect.
        ii = myBindingSourceCheck.Find("idcheck_in", idcheck_in)
        If ii >= 0 Then
            myBindingSourceCheck.Position = ii
            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                If idcheck_in <> Nothing Then
                    amount = 0
                    ' When no line carries this idcheck any longer, Compute returns DBNull and the
                    ' amount stays 0. For example, unlinking the last 2,000 line leaves the check
                    ' at 0.
                    If IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)) = False Then amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in)
                    .Item("check_amount") = amount
                End If
            End With
        End If
        RefreshTotals()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub PostTran()
        Try
            ' The same check box both posts and unposts, depending on its current state; nothing
            ' happens without rights.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' Unposting needs admin status and, outside initial mode, a date that TransactionLock
            ' does not report as locked.
            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then Exit Sub
                If gbInitial_Mode = False Then
                    If TransactionLock(DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If

                If MsgBox("Do you want to UNPOST this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    ' Only the header's posted flag is cleared and saved; the lines and checks are
                    ' not touched. An audit entry marked UN-POSTED follows.
                    CheckBoxPosted.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    'UDF
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-POSTED"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "CV", audit_str)
                End If
                ' The unpost path ends here whatever the answer, so it never falls through into
                ' posting.
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub

            ' Posting outside initial mode is refused when TransactionLock_AddPost reports the
            ' document date as locked.
            If gbInitial_Mode = False Then
                If TransactionLock_AddPost(DateTimePickerDocDate.Value) = True Then
                    Exit Sub
                End If
            End If

            If IDTran = 0 Then
                MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            Else
                If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                    MsgBox("Nothing to post.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If

            ' Pending line edits are saved first so new lines get their ids before the count
            ' below.
            If myDataSetTranDet.HasChanges = True Then
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

            Dim row_count As Integer = 0

            ' Only lines with an idtrandet above 0, that is lines already saved, count toward
            ' posting.
            row_count = myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0")
            If IsDBNull(row_count) = True Or row_count = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' Lines with both debit and credit at 0 are removed through the binding source; the
            ' removal is saved with the other changes at the end of posting.
            Dim rowsDebit As DataRow() = myDataSetTranDet.Tables(0).Select("debit=0 and credit=0")
            If rowsDebit.Count > 0 Then
                Dim y As Integer
                For y = 0 To rowsDebit.Count - 1
                    Dim idtrandet As String = rowsDebit(y)("idtrandet")
                    Dim n As Integer = myBindingSourceTranDet.Find("idtrandet", idtrandet)
                    If n >= 0 Then
                        myBindingSourceTranDet.RemoveAt(n)
                    End If
                Next
            End If

            'Check if Balance
            Dim TotalDebit As Double = 0
            Dim TotalCreditCheckAmount As Double = 0
            Dim TotalDebitCheckAmount As Double = 0
            Dim TotalCreditItemDebitAmount As Double = 0

            ' The balance rule: the lines' total debit minus their total credit is what the checks
            ' must pay. For example, debits of 10,000 and credits of 2,500 leave 7,500, which the
            ' checks must total exactly.
            TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
            TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
            TotalDebitCheckAmount = Math.Round(TotalDebit - TotalCreditItemDebitAmount, 2)

            ' The check amounts are summed only when the lines leave a positive amount. Otherwise
            ' the check total stays 0, so posting needs debit equal to credit; for example 5,000
            ' and 5,000 give 0 = 0 and pass.
            If TotalDebitCheckAmount > 0 Then
                Dim x As Integer
                For x = 0 To myDataSetCheck.Tables(0).Rows.Count - 1
                    TotalCreditCheckAmount = TotalCreditCheckAmount + Math.Round(myDataSetCheck.Tables(0).Rows(x)("check_amount"), 2)
                Next
            End If

            If TotalDebitCheckAmount <> Math.Round(TotalCreditCheckAmount, 2) Then
                MsgBox("Not Balanced.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            If MsgBox("Do you want to POST this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                MDIParent1.StatusInitial.Text = "Posting transaction..."
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                ' The totals are computed again after the confirmation, using the same rule,
                ' before the check lines are built.
                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                TotalDebitCheckAmount = Math.Round(TotalDebit - TotalCreditItemDebitAmount, 2)

                If TotalDebitCheckAmount > 0 Then
                    Dim DtblCheck As DataTable
                    DtblCheck = myDataSetCheck.Tables(0)

                    Dim x As Integer
                    Dim idgl4 As String

                    Dim GL_INFO As GL_INFO

                    Dim row As DataRow

                    TotalCreditCheckAmount = 0

                    ' Each check becomes one credit line on the check's GL account, with debit 0
                    ' and credit equal to the check amount. For example, checks of 4,000 and 3,500
                    ' add two lines with credits 4,000 and 3,500.
                    For x = 0 To DtblCheck.Rows.Count - 1
                        idgl4 = DtblCheck.Rows(x)("idgl4")
                        TotalCreditCheckAmount = Math.Round(DtblCheck.Rows(x)("check_amount"), 2)

                        GL_INFO = Nothing
                        GL_INFO = GetGLCodeName(idgl4)

                        row = myDataSetTranDet.Tables(0).NewRow
                        row("idtran") = IDTran
                        row("idgl4") = idgl4
                        row("gl4_code") = GL_INFO.gl4_code
                        row("gl4_name") = GL_INFO.gl4_name
                        row("debit") = 0
                        row("credit") = TotalCreditCheckAmount
                        myDataSetTranDet.Tables(0).Rows.Add(row)

                        ' Each new line is saved before the next, and its key is written into the
                        ' row the binding source shows last, which is taken to be the row just
                        ' added.
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        myBindingSourceTranDet.MoveLast()
                        myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = GetLastID()
                    Next
                End If

                ' The final balance test has to be exact to two decimals: with the example above,
                ' debits of 10,000 against credits of 2,500 + 4,000 + 3,500 = 10,000 pass. When it
                ' fails posting stops here, with the check lines already saved and Posted still
                ' unticked.
                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                If TotalDebit <> TotalCreditItemDebitAmount Then
                    MsgBox("Not Balanced.", MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If

                'loan release set
                'check loan released
                Dim idloan_str As String = ""

                ' A cancelled document has every line's debit and credit zeroed in the grid, and
                ' the loan on the first line is marked as not released. A document that is not
                ' cancelled marks that loan as released; only the first line's idloan is read.
                If CheckBoxCancelled.Checked = True Then
                    With dgvTranDet
                        If .RowCount > 0 Then
                            Dim i As Integer
                            For i = 0 To .RowCount - 1
                                .Rows(i).Cells("debit").Value = 0
                                .Rows(i).Cells("credit").Value = 0
                            Next
                        End If
                    End With

                    idloan_str = dgvTranDet.Rows(0).Cells("idloan").Value & ""
                    If idloan_str <> "" Then
                        LoanReleased_UnSet(idloan_str)
                    End If
                Else
                    idloan_str = dgvTranDet.Rows(0).Cells("idloan").Value & ""
                    If idloan_str <> "" Then
                        LoanReleased_Set(idloan_str)
                    End If
                End If

                ' The document is marked posted and all four tables are saved together, after the
                ' loan release status was changed.
                CheckBoxPosted.Checked = True

                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceCheck.EndEdit()
                myBindingSourceExp.EndEdit()

                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                'UDF
                RefreshTotals()
                ' Posted status now makes the amount columns, explanation and date read-only.
                UpdateReadOnlyStatus()

                ' The audit entry records the document number and its date in year-month-day form.
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "POSTED"
                audit_str = audit_reference & " / " & audit_doc_date
                Add_Audit_Trail(audit_activity, "CV", audit_str)

                MsgBox("Post successful.", MsgBoxStyle.Information, Me.Text)
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The status text, cursor and focus are restored on every path, including the early
            ' exits above.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub CancelTran()
        ' Only admins can cancel or un-cancel, and only an unposted, saved document.
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub

        Try
            ' Cancelling also sets Posted, and posted documents exit above, so the un-cancel
            ' branch runs only for a document that is cancelled but not posted, for example one
            ' unposted first through PostTran.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    ' Un-cancelling clears only the header's cancelled flag and saves the header;
                    ' the Posted box is left as it is.
                    CheckBoxCancelled.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    'UDF
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "CV", audit_str)
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' Cancelling marks the document both cancelled and posted, so it is locked
                    ' like a posted document; unlike PostTran, no balance test is made and no
                    ' check lines are added.
                    CheckBoxCancelled.Checked = True
                    CheckBoxPosted.Checked = True

                    myBindingSourceTran.EndEdit()
                    myBindingSourceTranDet.EndEdit()
                    myBindingSourceCheck.EndEdit()
                    myBindingSourceExp.EndEdit()

                    ' All four tables are saved so pending line and check edits are kept with the
                    ' cancelled header.
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))
                    myAdapterExp.Update(myDataSetExp.Tables(0))

                    'UDF
                    RefreshTotals()
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date
                    Add_Audit_Trail(audit_activity, "CV", audit_str)

                    MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)
                End If
            End If


            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranSalesJournal)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        ' Place(1) stays empty so the lowest group of three digits gets no place word; Place(2) to
        ' Place(5) are the words for later groups.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "
        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))
        ' Position of decimal place 0 if none.
        DecimalPlace = InStr(MyNumber, ".")

        ' Take the cents and set MyNumber to Dollar Amount.
        If DecimalPlace > 0 Then
            ' The first two digits after the point are taken, padded with zeros. For example,
            ' "1234.5" gives cents "50" and leaves "1234" as the whole part.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        Count = 1
        ' The whole part is spelled three digits at a time from the right, each group followed by
        ' its place word. For "1234" the groups are "234", spelled "Two Hundred Thirty Four", and
        ' "1", spelled "One" with " Thousand ", giving "One Thousand Two Hundred Thirty Four".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' A whole part of zero spells as "No"; for example, 0 yields "No Pesos Only".
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' Without a decimal part the amount ends in " Pesos Only"; with one, the cents appear as a
        ' fraction. For example, 1234.5 yields "One Thousand Two Hundred Thirty Four and 50/100
        ' Pesos".
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                Cents = " and " & Cents & "/100 Pesos"
        End Select

        SpellNumber = Dollars & Cents

    End Function

    ' (as in frmTranJournalVoucher_View)
    Private Sub HotKeys()
        ' A hot keys window already open with this title is brought to the front instead of a
        ' second one being opened.
        For Each mdichild As Form In MDIParent1.MdiChildren
            If mdichild.Text = "Collection Hot Keys" Then
                mdichild.BringToFront()
                Return
            End If
        Next

        Dim fhelp As New frmHelp
        fhelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fhelp.Text = "Collection Hot Keys"
        fhelp.MdiParent = MDIParent1
        fhelp.Show()
        fhelp.Focus()
        ' Focus goes to the page's browser control so keys act on the shown page.
        fhelp.WebBrowser1.Focus()

    End Sub

    ' (as in frmTranSalesJournal)
    ' Converts a number from 100-999 into text 
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String
        ' A group of all zeros returns empty, so SpellNumber adds no place word for it. For
        ' example, in 1,000,500 the middle group "000" adds no "Thousand".
        If Val(MyNumber) = 0 Then Return ""
        ' The group is padded on the left to three digits, so "5" becomes "005" and the positions
        ' below always exist.
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)

        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If

        GetHundreds = Result
    End Function

    ' (as in frmTranSalesJournal)
    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        ' A tens digit of 1 means a teen, which is spelled as one word from the whole two-digit
        ' value.
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then ' If value between 10-19...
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
                Case Else
            End Select
        Else ' If value between 20-99...
            ' The tens word carries a trailing space and the ones digit is appended. For example,
            ' "47" gives "Forty Seven", and "40" gives "Forty " because digit 0 spells as empty.
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
                Case Else
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1)) ' Retrieve ones place.
        End If
        GetTens = Result
    End Function

    ' (as in frmTranSalesJournal)
    Public Function GetDigit(ByVal Digit As String) As String
        ' Val reads the digit; 0, or anything outside 1 to 9, spells as an empty string.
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

    ''' <summary>
    ''' Hands the voucher to its printing screen: number, date, the payee and check of the first
    ''' check line, the client of the first line, the amount (the checks' total, else the total
    ''' credit) in words, and the lines as the grid shows them.
    ''' </summary>
    Private Sub PrintVoucher(ByVal fPrinting As Object)
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        ' At least one line is needed, because the client code and account name come from the
        ' first line.
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        Dim total_amount As Double = 0
        Dim payee As String = ""
        Dim check_number As String = ""
        Dim check_date As String = ""
        Dim bank_name As String = ""
        If dgvCheck.Rows.Count > 0 Then
            ' Only numeric check amounts count, and the grid's new-row placeholder is skipped; for
            ' example, checks of 2,000 and 1,500 give 3,500.
            For Each r As DataGridViewRow In dgvCheck.Rows
                If Not r.IsNewRow AndAlso IsNumeric(r.Cells("check_amount").Value) Then total_amount += CDbl(r.Cells("check_amount").Value)
            Next
            ' Payee, check number, date and bank come from the first check row only, even when
            ' there are several checks.
            payee = dgvCheck.Rows(0).Cells("payee").Value & ""
            check_number = dgvCheck.Rows(0).Cells("check_number").Value & ""
            ' The check date is passed only when it parses as a date, formatted as month-day-year;
            ' otherwise it stays empty.
            If IsDate(dgvCheck.Rows(0).Cells("check_date").Value & "") Then check_date = Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value), "MM-dd-yyyy")
            bank_name = dgvCheck.Rows(0).Cells("bankname").Value & ""
        End If
        ' With no checks, or checks totalling 0, the voucher's total credit is used instead,
        ' provided it is numeric.
        If total_amount = 0 AndAlso IsNumeric(TextBoxTotalCredit.Text) Then total_amount = CDbl(TextBoxTotalCredit.Text)

        fPrinting.doc_num_pass = TextBoxDocNum.Text
        fPrinting.doc_date_pass = DateTimePickerDocDate.Text
        fPrinting.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        fPrinting.account_name_pass = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrinting.payee_pass = payee
        ' The amount is shown with two decimals, a leading zero, parentheses for negatives and the
        ' default digit grouping.
        fPrinting.total_amount_pass = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
        fPrinting.amount_in_words_pass = SpellNumber(CStr(total_amount))
        fPrinting.explanation_pass = TextBoxExplanation.Text
        fPrinting.idtran_pass = IDTran
        fPrinting.entered_by_pass = Trim(TextBoxUser.Text)
        fPrinting.bank_name_pass = bank_name
        fPrinting.check_number_pass = check_number
        fPrinting.check_date_pass = check_date
        ' The lines grid itself is handed over, so the printing screen reads the rows as they are
        ' shown.
        fPrinting.dgvTrandet_pass = dgvTranDet
        fPrinting.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the current check line on the bank check: payee (or the client's account name),
    ''' amount, amount in words, check date and number, and the voucher number.
    ''' </summary>
    Private Sub ButtonCheckPrint_Click(sender As Object, e As EventArgs) Handles ButtonCheckPrint.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        ' A current check row is required; the print works on that one check only.
        If dgvCheck.Rows.Count <= 0 OrElse dgvCheck.CurrentRow Is Nothing Then Exit Sub

        With dgvCheck.CurrentRow
            Dim check_amount As Double = 0
            ' A non-numeric amount prints as 0, which SpellNumber spells as "No Pesos Only".
            If IsNumeric(.Cells("check_amount").Value) Then check_amount = CDbl(.Cells("check_amount").Value)
            fPrintingCheck.pay_to_pass = .Cells("payee").Value & ""
            ' The second payee line is the first detail line's account name, or the check's own
            ' payee when there are no lines.
            If dgvTranDet.Rows.Count > 0 Then
                fPrintingCheck.pay_to_pass2 = dgvTranDet.Rows(0).Cells("account_name").Value & ""
            Else
                fPrintingCheck.pay_to_pass2 = .Cells("payee").Value & ""
            End If
            fPrintingCheck.check_amount_pass = FormatNumber(check_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
            fPrintingCheck.amount_in_words_pass = SpellNumber(CStr(check_amount))
            ' The check date is passed as the cell's raw text, without the month-day-year
            ' formatting PrintVoucher applies.
            fPrintingCheck.check_date_pass = .Cells("check_date").Value & ""
            fPrintingCheck.check_number_pass = .Cells("check_number").Value & ""
            fPrintingCheck.cv_number_pass = TextBoxDocNum.Text
        End With
        fPrintingCheck.ShowDialog()
    End Sub


    Private Sub ToolStripButtonF1_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1.Click
        F1Help()
    End Sub

    ''' <summary>
    ''' Removes the loan or account reference of the current line (the line and its amounts stay),
    ''' while the document is not posted.
    ''' </summary>
    Private Sub ToolStripButtonRemoveRef_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveRef.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If dgvTranDet.CurrentRow Is Nothing Then Exit Sub
        Try
            With dgvTranDet.CurrentRow
                ' The line must already be saved, since the link rows are deleted by its
                ' idtrandet.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                ' Appending "" treats a DBNull reference as empty; a line with neither a loan nor
                ' an account reference has nothing to remove.
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                ' Each link is deleted through the line's idtrandet before its cell is cleared;
                ' the debit, credit, GL and client of the line are not changed.
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            ' The cleared reference cells are committed and saved at once.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonLoanRelease_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLoanRelease.Click
        UpdateLoanNewRelease()
    End Sub

    ' (as in frmTranWithdrawal's UpdateLoanReference: the line is tagged to a posted loan, with its
    ' interest and service fee lines)
    ''' <summary>
    ''' Points the current line at a released loan and adds one zero-amount line each for the loan's
    ''' interest and service fee accounts, when it has them. Focus then moves to credit.
    ''' </summary>
    Private Sub UpdateLoanPreviousBalance()
        Dim dt As New DataTable
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub ' dont update if has check in

            '***********************************************************************
            '** interest and service fee
            '***********************************************************************
            Dim gl4 As String
            Dim ArrayIntSerItem As LOAN_PAYMENTS_ITEMS
            Dim lastId As String

            '***********************************************************************
            '** loan
            '***********************************************************************
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The index of the grid's last row is kept to decide below whether the new key is
                ' written back to the current row.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    ' A line tied to an account register has that link deleted and the reference
                    ' cleared, since the loan replaces it.
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        '*************************************************************************************************
                        '* unpost account register because account will be replaced -->> will be posted again later
                        '*************************************************************************************************
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_ar") = Nothing
                    End If

                    ' The line takes the loan's document number, GL account and client, and its
                    ' amounts are reset to 0 for the user to enter.
                    .Item("idtran") = IDTran
                    .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                    .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                    .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                    .Item("debit") = 0
                    .Item("credit") = 0

                    Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' The line is saved above, before this call, so a new line already has its
                    ' database id when the loan posting is linked. A nonzero lastId is used;
                    ' otherwise the line's own idtrandet is used. A line saved before keeps its own
                    ' idtrandet: its save was an UPDATE and the last insert id is stale.
                    If isNewLine Then lastId = GetLastID() Else lastId = .Item("idtrandet")
                    If lastId <> 0 Then
                        TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                    Else
                        TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                    End If

                    ' The new key is written into the row only when the current position is the
                    ' grid's last row index.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ' The interest and service fee accounts are looked up from the loan's GL account;
                ' an empty code means the loan has no such account and no line is added.
                ArrayIntSerItem = GetLoanInterest_ServiceFee(gl4)

                '***********************************************************************
                '* ADD INTEREST ITEM IF CURRENT LOAN HAS INTEREST
                '***********************************************************************
                If ArrayIntSerItem.Interest_code <> "" Then
                    ' The interest line carries the same loan document number and client as the
                    ' tagged line, the interest GL account and zero amounts. It is saved, its key
                    ' is read from GetLastID, and it is linked to the same loan.
                    Dim interestrow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    With interestrow

                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Interest_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Interest_code
                        .Item("gl4_name") = ArrayIntSerItem.Interest_name
                        .Item("debit") = 0
                        .Item("credit") = 0


                        myDataSetTranDet.Tables(0).Rows.Add(interestrow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        myBindingSourceTranDet.MoveLast()
                        ' currrow is reassigned to the last row in the binding source, which is
                        ' taken to be the line just added.
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()

                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    ' The key read above is written into that row.
                    currrow.Item("idtrandet") = lastId
                End If
                '***********************************************************************

                '***********************************************************************
                '* ADD SERVICE FEE ITEM IF CURRENT LOAN HAS SERVICE FEE
                '***********************************************************************
                If ArrayIntSerItem.Service_Fee_code <> "" Then
                    ' The service fee line follows the same pattern as the interest line, using
                    ' the service fee GL account.
                    Dim servicefeerow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    servicefeerow = myDataSetTranDet.Tables(0).NewRow

                    With servicefeerow
                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Service_Fee_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Service_Fee_code
                        .Item("gl4_name") = ArrayIntSerItem.Service_Fee_name
                        .Item("debit") = 0
                        .Item("credit") = 0

                        myDataSetTranDet.Tables(0).Rows.Add(servicefeerow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                        myBindingSourceTranDet.MoveLast()
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    currrow.Item("idtrandet") = lastId
                End If

                '***********************************************************************

                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            myAdapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub UpdateGL()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' Only a blank line qualifies: one with no check, no register or loan reference and no
            ' GL code.
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("gl4_code").Value) Then Exit Sub
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    If Not IsDBNull(.Item("doc_num_loan")) Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    If Not IsDBNull(.Item("doc_num_ar")) Then
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If

                    ' The line takes the chosen GL account, and its client and references are
                    ' cleared, so it becomes a plain GL line.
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
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' A line that has never been saved gets its key from GetLastID after its
                    ' insert, and the second Update stores the row with it.
                    If IsDBNull(.Item("idtrandet")) = True Then
                        .Item("idtrandet") = GetLastID()
                    End If
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' The cursor moves to the credit cell of the current line, ready for the amount.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
