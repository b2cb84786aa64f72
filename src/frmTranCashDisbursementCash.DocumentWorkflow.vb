' Runs the document workflow of a cash disbursement voucher: creating a header with a reserved
' document number, adding detail lines (general ledger accounts, released-loan references, a new
' loan's net-proceed entries) and check lines, then saving, posting, cancelling, searching and
' printing. Button and toolbar handlers call private routines. These routines share IDTran (zero
' while no header is loaded), the permission flags gbAdminStatus and AddRight, and the posted
' check box, which together gate every edit. Each table is reached through its own data set,
' binding source and adapter: header, details, checks, the Exp table and the used-number list. A
' new row's database id is read with GetLastID right after the adapter inserts it. The required
' order is: choose a starting number, create the header, add lines and checks, then post, which
' balances the debit excess against the checks and adds one credit line per check.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports PririBex.ModuleCommands
Imports Microsoft.Reporting.WinForms

Partial Public Class frmTranCashDisbursementCash

    ' (as in frmTranCashCollection)
    Private Sub ButtonPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        ' Posting runs first, or un-posting when the document is already posted. Focus then moves
        ' to the custom print button so the voucher can be printed next.
        PostTran()
        ButtonPrintDocCustom.Focus()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click

        ' Date changes are refused outright only when both future dates and past-period dates are
        ' barred. If either flag is set, the dialogs below run.
        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", vbInformation + MsgBoxStyle.OkOnly, "Lock in Period")
            Exit Sub
        End If

        ' Both dialogs are created before the Try so the Finally block disposes of them on every
        ' way out, including the early Exit Sub returns inside the Try.
        Dim frmLoginSetDateDialog As New frmLoginSetDate
        Dim frmSetDateDialog As New DialogSetDate

        Try
            ' Users allowed to change dates skip the login. The set-date dialog gets the document
            ' number and the current user, and the date picker takes the returned date only when
            ' the dialog ends with OK.
            If bAllowUsersToChangeDate = True Then

                frmSetDateDialog.DocNum_pass = TextBoxDocNum.Text
                frmSetDateDialog.UserName_pass = gsUser

                If frmSetDateDialog.ShowDialog() = DialogResult.OK Then
                    DateTimePickerDocDate.Value = frmSetDateDialog.setdate_return
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If

            ' Other users must log in again. The name returned by that login, not the current
            ' user, is handed to the set-date dialog, so the change is made under the name of
            ' whoever logged in here.
            Dim frmLoginResult As DialogResult = frmLoginSetDateDialog.ShowDialog()

            If frmLoginResult = Windows.Forms.DialogResult.OK Then

                frmSetDateDialog.UserName_pass = frmLoginSetDateDialog.UserName_return

                If frmSetDateDialog.ShowDialog() = DialogResult.OK Then
                    DateTimePickerDocDate.Value = frmSetDateDialog.setdate_return
                End If

            Else
                Exit Sub
            End If

        Catch myException As Exception
            MsgBox(ErrorMessage(myException), vbExclamation + MsgBoxStyle.OkOnly, Me.Text)
        Finally
            frmLoginSetDateDialog.Dispose()
            frmSetDateDialog.Dispose()
        End Try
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

    ' (as in frmTranCashCollection)
    ''' <summary>
    ''' Only administrators can change the summary flag, and only for a document already loaded
    ''' (IDTran not zero).
    ''' </summary>
    Private Sub CheckBoxSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.Click

        If Not gbAdminStatus Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        Try

            ' The branch follows the box's Checked value as it stands when the handler runs. Each
            ' branch asks for confirmation, sets the flag explicitly and commits the header row to
            ' the database, then refreshes the read-only state and the box colours.
            If CheckBoxSummary.Checked Then
                Dim msgboxresp As DialogResult
                msgboxresp = MsgBox("Uncheck SUMMARY for this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If msgboxresp = DialogResult.Yes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit pushes the bound change into the header row so the adapter's Update
                    ' finds it as a change to write.
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    MsgBox("Document was UN-SUMMARIZED.", vbOKOnly + MsgBoxStyle.Information, Me.Text)
                End If
            Else
                Dim msgboxresp As DialogResult
                msgboxresp = MsgBox("Check SUMMARY for this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If msgboxresp = DialogResult.Yes Then
                    ' DoEvents lets the wait cursor appear before the database update runs.
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxSummary.Checked = True
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    MsgBox("Document was SUMMARIZED.", vbOKOnly + MsgBoxStyle.Information, Me.Text)
                End If
            End If


        Catch myException As Exception
            MsgBox(myException.Message)
        Finally
            ' Resets the cursor on every path, including a No answer and the un-summarize branch,
            ' which never sets it.
            Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub ToolStripButtonPayee_Click(sender As Object, e As EventArgs) Handles ToolStripButtonPayee.Click
        SelectPayee()
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub StartingNumber()
        Try
            ' Only administrators or users with add right may pick a starting number; others
            ' return without any message.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' The chosen number is kept in two places. Its text goes to TextBoxStartingNumber,
            ' which AddNewDocument requires to be non-blank, and its id goes to
            ' StartingNumber_iddoc_num, which AddNewDocument passes to the unused-number search.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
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
            ' A check line needs add right, a saved header (IDTran not zero), an unposted document
            ' and at least one detail line, because the check copies its client and account name
            ' from the first detail line.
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

            ' Moving the detail binding source to the first line makes the client and account name
            ' read from the grid's current row below come from that first line.
            myBindingSourceTranDet.Position() = 0

            If IsDBNull(dgvTranDet.CurrentRow.Cells("idclient").Value) Then
                MsgBox("Check must have a client name.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' A non-numeric total makes CType throw, and the Catch below shows the error.
            ' A voucher pays out its debit lines, so the check needs a debit total.
            Dim total_debit As Double = CType(TextBoxTotalDebit.Text, Double)
            ' A total debit of zero or less gives no check to pay, so nothing is added.
            If total_debit <= 0 Then
                MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                Dim rowCheck As DataRow = myDataSetCheck.Tables(0).NewRow()

                rowCheck("idtran") = IDTran
                ' The check starts as a placeholder: number NONE, the server's date, a zero amount
                ' and the company name cut to 30 characters as payee. For example, a 45-character
                ' company name keeps its first 30 characters. The user then fills in the number
                ' and amount in the grid.
                rowCheck("check_number") = "NONE"
                rowCheck("check_date") = GetServerDate()
                rowCheck("check_amount") = 0
                rowCheck("idclient") = dgvTranDet.CurrentRow.Cells("idclient").Value
                rowCheck("account_name") = dgvTranDet.CurrentRow.Cells("account_name").Value
                rowCheck("payee") = Strings.Left(gsCompanyName, 30)
                rowCheck("deposited") = False

                myDataSetCheck.Tables(0).Rows.Add(rowCheck)
                myBindingSourceCheck.MoveLast()
                ' Focus goes to the check number cell of the new last row, and RefreshTotals
                ' recomputes the totals with the new check included.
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
            ' A posted document locks the debit, credit and check_in columns, the check date and
            ' amount columns, the explanation and the date picker. For an unposted one, the debit,
            ' credit and check columns are opened only to administrators or users with add right.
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

                ' While unposted, the explanation is editable only when it already holds text; an
                ' empty explanation stays read-only.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If

                DateTimePickerDocDate.Enabled = True
            End If

            ' Gold marks a set flag and white a cleared one, the same for the posted, cancelled
            ' and summary boxes.
            If CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Gold
            Else
                CheckBoxCancelled.ForeColor = Color.White
            End If

            If CheckBoxSummary.Checked = True Then
                CheckBoxSummary.ForeColor = Color.Gold
            Else
                CheckBoxSummary.ForeColor = Color.White
            End If

            ' This last step overrides the date picker setting made above. Outside initial mode
            ' the picker is disabled whatever the posted state, and in initial mode it is enabled
            ' even for a posted document.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub AddTrandetItem()

        Try

            ' New detail lines need add right, a saved header and an unposted document.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            ' A last line whose account (idgl4) is still empty blocks adding another, so at most
            ' one blank line sits at the end. For example, after AddNewDocument adds its first
            ' line, a second add is refused until that line gets an account.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idgl4")) = True Then
                    Exit Sub
                End If
            End If

            'add item
            Dim myRow As DataRow
            myRow = myDataSetTranDet.Tables(0).NewRow
            myRow("idtran") = IDTran
            ' Debit and credit start at zero, so PostTran's removal of lines with both amounts
            ' zero drops this line if no amount is ever typed.
            myRow("debit") = "0"
            myRow("credit") = "0"
            myDataSetTranDet.Tables(0).Rows.Add(myRow)
            myBindingSourceTranDet.MoveLast()

            ' Focus goes to the loan reference cell of the new line, where a loan or account is
            ' chosen next.
            dgvTranDet.CurrentCell = dgvTranDet.Item("doc_num_loan", dgvTranDet.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranCashCollection)
    Private Sub UpdateClient()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' A client can be picked only for a saved, unposted document whose current line has
            ' neither a loan nor an account reference.
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    'if update client trandet was handled by pawnshop, delete trandet_loan
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If


                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    ' Client id, code and name are written to the grid cells of the current line.
                    ' Nothing is sent to the database here; the change is stored by a later save.
                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With
                ' Focus then moves to the account code cell of the same line.
                dgvTranDet.CurrentCell = dgvTranDet.Item("gl4_code", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub FillData_OtherCash()
        Dim mycommand As New MySqlCommand
        Dim mydataset As New DataSet
        Dim myadapter As New MySqlDataAdapter
        Try
            mycommand.Connection = myConn
            myDataSetOtherCash.Tables.Clear()
            ' Lists only the current project's accounts flagged as bank, in code order. Each is
            ' shown by its short name when one is set and non-empty, otherwise by its full name.
            mycommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 WHERE idproject=@idproject AND bank='1' ORDER BY gl4_code"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataSetOtherCash.Tables.Clear()
            myAdapterOtherCash.SelectCommand = mycommand

            ' The combo box is bound only when rows come back, and it then shows the first
            ' account. With no rows the combo box is left as it was.
            myAdapterOtherCash.Fill(myDataSetOtherCash, "othercash")
            If myDataSetOtherCash.Tables(0).Rows.Count > 0 Then
                ComboBoxOtherCash.DataSource = myDataSetOtherCash.Tables(0)
                ComboBoxOtherCash.DisplayMember = "gl_name"
                ComboBoxOtherCash.ValueMember = "idgl4"
                ComboBoxOtherCash.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydataset.Dispose()
            myadapter.Dispose()
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub AddNewDocument()
        Dim row As DataRow

        ' The row is created before the Try so the Catch can see it and take it back out of the
        ' table after a failure.
        row = myDataSetTran.Tables(0).NewRow()

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub


            ' A starting number must be chosen first through StartingNumber. Its id seeds the
            ' search for unused document numbers below.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim Doc_num As String = Nothing
            Dim iddoc_num As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            ' Cancelling the unused-number dialog leaves nothing added.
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

            ' The document date is the server's date passed through DateValidation, the same rule
            ' the date picker applies when the user changes it.
            DateTimePickerDocDate.Value = GetServerDate()
            DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)

            row("doc_date") = DateTimePickerDocDate.Value
            row("cancelled") = False
            row("posted") = False
            row("date_created") = GetServerDate()
            row("update_tag") = False
            row("summary") = False

            ' The header is inserted at once, so the document exists in the database before any
            ' detail line refers to it.
            myDataSetTran.Tables(0).Rows.Add(row)

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim IDNEW As String = GetLastID()

            Dim row_docnum As DataRow

            ' The reserved number is added to the used-number list as used and made its current
            ' row, the same step SearchDocument takes to bring up a chosen document.
            row_docnum = myDataSetDocNumUsed.Tables(0).NewRow()
            row_docnum("iddoc_num") = iddoc_num
            row_docnum("doc_num") = Doc_num
            row_docnum("idproject") = ProjectID
            row_docnum("iddoc_type") = DocType_ID
            row_docnum("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(row_docnum)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()
            ' A first blank detail line is added. AddTrandetItem adds nothing while IDTran is
            ' still zero.
            AddTrandetItem()


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' On failure the header row is removed only while it is still in the Added state, that
            ' is, before the adapter has stored it; a row already stored stays.
            If row.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(row)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    'item explanation 
    Private Sub Item_Explanation()
        ' With no grid rows there is no current row to describe.
        If dgvTranDet.RowCount = 0 Then Exit Sub

        With dgvTranDet.CurrentRow


            fItemExplanation.item_number_pass = .Index
            ' Appending an empty string turns a DBNull cell into an empty string, so the dialog
            ' gets text for every field. idtrandet is passed as it is, and it is DBNull for a line
            ' not yet saved. item_number_pass is the zero-based grid index.
            fItemExplanation.loan_ref_pass = .Cells("doc_num_loan").Value & ""
            fItemExplanation.account_ref_pass = .Cells("doc_num_ar").Value & ""
            fItemExplanation.client_code_pass = .Cells("client_code").Value & ""
            fItemExplanation.client_name_pass = .Cells("account_name").Value & ""

            fItemExplanation.gl4_code_pass = .Cells("gl4_code").Value & ""
            fItemExplanation.gl4_name_pass = .Cells("gl4_name").Value & ""
            fItemExplanation.debit_pass = .Cells("debit").Value & ""
            fItemExplanation.credit_pass = .Cells("credit").Value & ""
            fItemExplanation.idtrandet_pass = .Cells("idtrandet").Value

            fItemExplanation.ShowDialog()

        End With
    End Sub

    Private Sub ToolStripButtonItemExplanation_Click(sender As Object, e As EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranSavingsInterest)
    Private Sub UpdateLoanNewRelease()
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
                ' A row without idtrandet has never been saved, so it is treated as the blank line
                ' left by AddTrandetItem and dropped before the loan's entries are appended.
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    Me.dgvTranDet.Refresh()
                End If
            End If

            'Select Loans New Release to use
            If fSelectLoanNewRelease.ShowDialog() = DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                'Initialize variable
                Dim idloan As String = ""
                idloan = CStr(fSelectLoanNewRelease.Idloan_return)

                'Read net proceed entries of the selected loan
                cm.Connection = myConn
                ' The LEFT JOINs keep every net-proceed row of the chosen loan even when its
                ' account, client, previous loan or account register is missing. Two separate
                ' doc_num joins supply the previous loan's number and the account register's
                ' number.
                cm.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, c.client_code, c.account_name, tn.debit, tn.credit, dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, tn.idaccount_register FROM trandet_netproceed tn LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 LEFT JOIN client c ON tn.idclient=c.idclient LEFT JOIN loan l ON tn.idloan_previous=l.idloan LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num WHERE tn.idloan=@idloan"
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

                            dt_idloan = CStr(.Rows(ctr).Item("idloan_previous") & "")
                            doc_num_loan = CStr(.Rows(ctr).Item("doc_num_loan") & "")

                            dt_idaccount_register = CStr(.Rows(ctr).Item("idaccount_register") & "")
                            doc_num_ar = CStr(.Rows(ctr).Item("doc_num_ar") & "")

                            'Create and add new row to dataset
                            Dim drv As DataRow
                            drv = myDataSetTranDet.Tables(0).NewRow
                            drv.Item("idtran") = IDTran

                            ' Loan and account register references are written only when the
                            ' net-proceed row has them. The columns stay DBNull otherwise, which
                            ' is what the reference checks in UpdateClient and UpdateGL test.
                            If Not dt_idloan = "" Then
                                drv.Item("idloan") = dt_idloan
                                drv.Item("doc_num_loan") = doc_num_loan
                            End If


                            If Not dt_idaccount_register = "" Then
                                drv.Item("idaccount_register") = dt_idaccount_register
                                drv.Item("doc_num_ar") = doc_num_ar
                            End If

                            ' An empty account or client id is left DBNull rather than set to an
                            ' empty string; codes and names are copied even when empty.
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
                            ' Each row is saved on its own so the GetLastID call right after it
                            ' returns this insert's id. That id links the new line to its previous
                            ' loan or account register.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Dim trandet_idtrandet As String = GetLastID()
                            ' Link rows are added only for a nonzero id.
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

    ' (as in frmTranCashDisbursementCheck)
    Private Sub SelectPayee()
        Try
            ' A payee can be picked only for an unposted document with at least one check; it goes
            ' to the check at the binding source's current position.
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    ' The chosen client's id and name replace the check's. This overwrites the
                    ' company-name payee that AddCheckItem sets.
                    .Rows(myBindingSourceCheck.Position)("idclient") = fSelectClient.Idclient_return
                    .Rows(myBindingSourceCheck.Position)("payee") = fSelectClient.client_name_return

                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    ' A check stored for the first time by this Update has no idcheck_out yet. The
                    ' id read from GetLastID right after the insert is written back so the row
                    ' carries its database id.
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
    Private Sub SaveDocument()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' A document with no detail lines is not saved.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' All four binding sources end their edits first, so pending grid and textbox changes
            ' reach the data sets before HasChanges is tested.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or _
                myDataSetTran.HasChanges = True Or _
                myDataSetTranDet.HasChanges = True Or _
                myDataSetCheck.HasChanges = True Then

                ' The header is written before details, checks and the Exp table. The success
                ' message appears only when at least one of them had changes.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    Private Sub CancelTran()
        ' Only administrators may cancel or un-cancel, and a posted document is left alone.
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub

        Try
            ' Cancelling also marks the document posted, so this un-cancel branch is reached only
            ' after the document has been un-posted through PostTran.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxCancelled.Checked = False

                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    'UDF
                    UpdateReadOnlyStatus()

                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "UN-CANCEL"
                    audit_str = audit_reference & " / " & audit_doc_date
                    ' The audit entry records the activity under CV with a text of the form
                    ' #document number / date as yyyy-MM-dd.
                    Add_Audit_Trail(audit_activity, "CV", audit_str)
                End If
            Else
                If MsgBox("Do you want to CANCEL this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' A cancelled document is also flagged posted, which locks its lines through
                    ' UpdateReadOnlyStatus and blocks further edits until it is un-posted.
                    CheckBoxCancelled.Checked = True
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

    ' (as in frmTranCashDisbursementCheck)
    Private Sub PostTran()
        Try
            ' Posting needs administrator status or add right; un-posting, below, needs
            ' administrator status.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If CheckBoxPosted.Checked = True Then
                If gbAdminStatus = False Then Exit Sub
                ' Outside initial mode, un-posting is refused when TransactionLock reports the
                ' document date as locked.
                If gbInitial_Mode = False Then
                    If TransactionLock(DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If

                If MsgBox("Do you want to UNPOST this document?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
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
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub

            ' Posting outside initial mode checks a separate lock, TransactionLock_AddPost, for
            ' the document date.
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

            ' Pending detail edits are saved first so the count below sees the ids of stored
            ' lines.
            If myDataSetTranDet.HasChanges = True Then
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            End If

            Dim row_count As Integer = 0

            ' Compute counts lines whose idtrandet is above zero, which are lines stored in the
            ' database; a line with a null id fails the filter and is not counted.
            row_count = myDataSetTranDet.Tables(0).Compute("count(idtrandet)", "idtrandet>0")
            If IsDBNull(row_count) = True Or row_count = 0 Then
                MsgBox("No credit items. Nothing to post.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' Lines with both debit and credit zero are found by their idtrandet and removed
            ' through the binding source. This keeps a blank line left by AddTrandetItem out of
            ' the balance and the posting.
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

            ' The amount the checks must cover is total debit less total credit, each rounded to 2
            ' places. For example, debits of 1,500.00 and a credit of 200.00 leave 1,300.00, so
            ' the check amounts must add up to 1,300.00.
            TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
            TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
            TotalDebitCheckAmount = Math.Round(TotalDebit - TotalCreditItemDebitAmount, 2)

            ' Check amounts are summed only when that difference is positive. When it is zero or
            ' negative, the check total stays 0, so the test below passes only for a difference of
            ' exactly 0.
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

                ' After confirmation the totals are computed again from the same detail table
                ' before the credit lines are built.
                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                TotalDebitCheckAmount = Math.Round(TotalDebit - TotalCreditItemDebitAmount, 2)

                ' One credit line is added per check, on the check's own account and for its
                ' rounded amount. Continuing the example, checks of 800.00 and 500.00 add credits
                ' of 800.00 and 500.00, raising total credit from 200.00 to 1,500.00.
                If TotalDebitCheckAmount > 0 Then
                    Dim DtblCheck As DataTable
                    DtblCheck = myDataSetCheck.Tables(0)

                    Dim x As Integer
                    Dim idgl4 As String

                    Dim GL_INFO As GL_INFO

                    Dim row As DataRow

                    TotalCreditCheckAmount = 0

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

                        ' Each credit line is saved as soon as it is added. Its new id from
                        ' GetLastID is written to the last row, which is the one just added, so
                        ' the line carries its id for the final save.
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        myBindingSourceTranDet.MoveLast()
                        myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet") = GetLastID()
                    Next
                End If

                ' Debit and credit totals must now be equal. If they are not, posting stops before
                ' the posted flag is set.
                TotalDebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
                TotalCreditItemDebitAmount = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
                If TotalDebit <> TotalCreditItemDebitAmount Then
                    MsgBox("Not Balanced.", MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If

                'loan release set
                'check loan released
                Dim idloan_str As String = ""

                ' For a cancelled document every grid line's amounts are set to zero and the first
                ' line's loan has its released flag cleared. Otherwise the first line's loan, if
                ' any, is marked released.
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

                    ' Only the first detail line's idloan is used. Appending an empty string makes
                    ' a DBNull id read as empty, which skips the loan step.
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

                ' The posted flag is set and all four tables are saved together. Then the totals
                ' and the read-only state are refreshed and the posting is written to the audit
                ' trail.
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
                UpdateReadOnlyStatus()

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
            ' Whatever the outcome, the status bar returns to Ready and focus goes back to the
            ' detail grid.
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    ' (as in frmTranCashCollection)
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The chosen number is looked up in the used-number list by iddoc_num. If the list
                ' doesn't hold it yet, a row marked used is added for it and made current;
                ' otherwise the list moves to its position.
                Dim irecordpos As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)

                If irecordpos < 0 Then

                    Dim mrow As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    mrow.Item("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    mrow.Item("doc_num") = fSelectDocumentUsed.doc_num_return
                    mrow.Item("idproject") = ProjectID
                    mrow.Item("iddoc_type") = DocType_ID
                    mrow.Item("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(mrow)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = irecordpos
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Errors are told apart by their text. Messages containing Column or Duplicate get
            ' short explanations, and all others are shown as they are.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hands the voucher to its printing screen: number, date, the payee and check of the first
    ''' check line, the client of the first line, the amount (the checks' total, else the total
    ''' credit) in words, and the lines as the grid shows them.
    ''' </summary>
    Private Sub PrintVoucher(ByVal fPrinting As Object)
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        Dim total_amount As Double = 0
        Dim payee As String = ""
        Dim check_number As String = ""
        Dim check_date As String = ""
        Dim bank_name As String = ""
        If dgvCheck.Rows.Count > 0 Then
            ' The grid's new-row placeholder and non-numeric amounts are skipped. For example,
            ' amounts of 800, 500 and a blank give 1,300.
            For Each r As DataGridViewRow In dgvCheck.Rows
                If Not r.IsNewRow AndAlso IsNumeric(r.Cells("check_amount").Value) Then total_amount += CDbl(r.Cells("check_amount").Value)
            Next
            payee = dgvCheck.Rows(0).Cells("payee").Value & ""
            check_number = dgvCheck.Rows(0).Cells("check_number").Value & ""
            If IsDate(dgvCheck.Rows(0).Cells("check_date").Value & "") Then check_date = Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value), "MM-dd-yyyy")
            bank_name = dgvCheck.Rows(0).Cells("bankname").Value & ""
        End If
        ' With no checks, or checks adding up to 0, the total credit box is used when it holds a
        ' number.
        If total_amount = 0 AndAlso IsNumeric(TextBoxTotalCredit.Text) Then total_amount = CDbl(TextBoxTotalCredit.Text)

        fPrinting.doc_num_pass = TextBoxDocNum.Text
        fPrinting.doc_date_pass = DateTimePickerDocDate.Text
        fPrinting.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        fPrinting.account_name_pass = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrinting.payee_pass = payee
        ' The amount is shown with 2 decimals, a leading zero and group separators, so 1300 shows
        ' as 1,300.00 under a culture that groups with commas.
        fPrinting.total_amount_pass = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
        ' SpellNumber gets the unformatted amount as text, so its words follow the number and not
        ' the formatted display.
        fPrinting.amount_in_words_pass = SpellNumber(CStr(total_amount))
        fPrinting.explanation_pass = TextBoxExplanation.Text
        fPrinting.idtran_pass = IDTran
        fPrinting.entered_by_pass = Trim(TextBoxUser.Text)
        fPrinting.dgvTrandet_pass = dgvTranDet
        fPrinting.ShowDialog()
    End Sub

    Private Sub ButtonPrintDocCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintDocCustom.Click
        ' The custom cash voucher printing screen receives the voucher data.
        PrintVoucher(fPrintingCustomCVCash)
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
                ' A line never saved has no idtrandet by which to delete its reference links, so
                ' nothing is done.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                ' Link rows are deleted by the line's idtrandet and the displayed document numbers
                ' are set to DBNull. These are the values the IsDBNull tests in UpdateClient and
                ' UpdateGL check, so after this the line can take a client or an account there.
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            ' The detail table is saved at once, so the cleared references reach the database
            ' together with the deleted links.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub CheckBoxSummary_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSummary.CheckedChanged
        ' The colour follows the summary flag as UpdateReadOnlyStatus sets it.
        If CheckBoxSummary.Checked = True Then
            CheckBoxSummary.ForeColor = Color.Gold
        Else
            CheckBoxSummary.ForeColor = Color.White
        End If
    End Sub

    Private Sub ToolStripButtonLoanRelease_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLoanRelease.Click
        UpdateLoanNewRelease()
    End Sub

    ''' <summary>
    ''' Only a change made while the picker has focus is validated here. Values set by code, as in
    ''' AddNewDocument, which validates its own, are not run through DateValidation a second time.
    ''' </summary>
    Private Sub DateTimePickerDocDate_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerDocDate.ValueChanged
        ' A date picked for the document goes through the same date rule as a new document.
        If DateTimePickerDocDate.Focused Then DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ''' <summary>
    ''' Opens the petty cash fund of this voucher: the vouchers it replenishes and their summary
    ''' printout.
    ''' </summary>
    Private Sub ButtonPrintFund_Click(sender As Object, e As EventArgs) Handles ButtonPrintFund.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If IDTran = 0 Then Exit Sub
        ' The petty cash form is created per click and disposed of after its modal dialog closes.
        ' It receives the header id, the voucher number and the posted state.
        Dim fPettyCashFund As New frmPettyCashFund
        fPettyCashFund.ID_Tran_pass = IDTran
        fPettyCashFund.CV_Number_pass = TextBoxDocNum.Text
        fPettyCashFund.posted_pass = CheckBoxPosted.Checked
        fPettyCashFund.ShowDialog()
        fPettyCashFund.Dispose()
    End Sub

    ' (as in frmTranCashCollection3)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        ' Place holds the scale word for each group of three digits counted from the right: group
        ' 1 has none, 2 Thousand, 3 Million, 4 Billion and 5 Trillion.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        ' Str formats the number with a period as decimal separator and a leading space for
        ' positive values, which Trim removes.
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' Cents are the first two digits after the point, padded with zeros and not rounded.
            ' For example, .5 gives 50, .05 gives 05 and .567 gives 56.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        ' Takes three digits at a time from the right. For example, 1300.5 leaves 1300: the group
        ' 300 gives Three Hundred with no scale word, and the group 1 gives One Thousand in front
        ' of it, so the whole part reads One Thousand Three Hundred.
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        ' An empty whole part, as for 0 or 0.25, reads No.
        Select Case Dollars
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        ' Without a decimal point the text ends with Pesos Only, so 1300 gives One Thousand Three
        ' Hundred, two spaces, Pesos Only. With cents, 1300.5 ends with and 50/100 Pesos.
        Select Case Cents
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' A group that is all zeros returns empty, so the caller adds no scale word for it. For
        ' example, 1,000,500 reads One Million Five Hundred, with nothing for the middle group.
        If Val(MyNumber) = 0 Then Return ""
        ' Short groups are padded on the left to three digits, so 7 becomes 007 and 45 becomes
        ' 045.
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero tens digit hands the last two digits to GetTens, which spells the teens
            ' itself; 315 gives Three Hundred Fifteen. Otherwise only the ones digit is spelled,
            ' so 305 gives Three Hundred Five.
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A leading 1 means 10 to 19, spelled as one word from the whole value. Otherwise the tens
        ' word is followed by the ones digit, so 42 gives Forty Two and 40 gives Forty with a
        ' trailing space.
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
        ' Zero, and anything Val reads as not 1 to 9, gives an empty string, so a zero ones digit
        ' adds nothing.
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

    ' (as in frmTranCashDisbursementCheck)
    ' (as in frmTranZALVATIA)
    ''' <summary>
    ''' An open help window is found by its caption and brought forward rather than opened twice, so
    ''' the caption here must match the Text set below.
    ''' </summary>
    Private Sub F1Help()
        Try
            ' Open MDI children are searched first. The first one whose caption matches is brought
            ' forward and no new window opens.
            For Each CtrlSearch In MDIParent1.MdiChildren
                If CtrlSearch.Text = "How to Receive Collection" Then
                    CtrlSearch.BringToFront()
                    Exit Sub
                End If
            Next

            Dim frmHelp As New frmHelp
            ' The help page is an HTML file read from a folder under the application's startup
            ' path, shown inside the main window as an MDI child.
            frmHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            frmHelp.Text = "How to Receive Collection"
            frmHelp.MdiParent = MDIParent1
            frmHelp.Show()
            frmHelp.Focus()
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each CtrlSearch In MDIParent1.MdiChildren
            If CtrlSearch.Text = "Collection Hot Keys" Then
                CtrlSearch.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranCashDisbursementCheck)
    ' (as in frmTranZALVATIA)
    ''' <summary>
    ''' Finds an open hot keys window by its caption so it is reused. The caption must match the
    ''' Text set below.
    ''' </summary>
    Private Sub HotKeys()
        For Each CtrlSearch In MDIParent1.MdiChildren
            If CtrlSearch.Text = "Collection Hot Keys" Then
                CtrlSearch.BringToFront()
                Exit Sub
            End If
        Next

        Dim frmHelp As New frmHelp
        frmHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        frmHelp.Text = "Collection Hot Keys"
        frmHelp.MdiParent = MDIParent1
        frmHelp.Show()
        frmHelp.Focus()
        ' Focus moves to the window's browser control after the window is shown.
        frmHelp.WebBrowser1.Focus()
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
            ' Requires add right, a saved and unposted header, and at least one line. The line
            ' changed is the binding source's current row.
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
                ' rowcount is the last grid index. It is later compared with the current position
                ' to tell whether the edited line is the last one.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        '*************************************************************************************************
                        '* unpost account register because account will be replaced -->> will be posted again later
                        '*************************************************************************************************
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_ar") = Nothing
                    End If

                    ' The current line takes the loan's number, account, client and names. Its
                    ' amounts are reset to zero so the user enters the credit afterwards, where
                    ' focus ends.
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

                    ' When the edited line is the last grid row, its idtrandet column is set to
                    ' lastId.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ' The interest and service fee accounts are looked up from the loan's account. An
                ' empty code means the loan has no such account, and that extra line is skipped.
                ArrayIntSerItem = GetLoanInterest_ServiceFee(gl4)

                '***********************************************************************
                '* ADD INTEREST ITEM IF CURRENT LOAN HAS INTEREST
                '***********************************************************************
                If ArrayIntSerItem.Interest_code <> "" Then
                    ' The interest line copies the loan number and client, has zero amounts, and
                    ' is saved at once. Its new id from GetLastID links it to the same loan
                    ' through TrandetLoanAdd.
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

                        ' After the save, the binding source is moved to the last row, the one
                        ' just added, and that row's idtrandet takes lastId after linking.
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

                '***********************************************************************
                '* ADD SERVICE FEE ITEM IF CURRENT LOAN HAS SERVICE FEE
                '***********************************************************************
                If ArrayIntSerItem.Service_Fee_code <> "" Then
                    ' The service fee line follows the same steps as the interest line: copied
                    ' loan and client, zero amounts, an immediate save, and a link to the loan
                    ' through its new id.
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

    ' (as in frmTranJournalVoucher)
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
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then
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

            ' An account can be chosen only for a line with no account code yet, no loan or
            ' account reference, and no check.
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The binding source's current row is edited directly. Loan and account numbers
                ' are cleared and the chosen account's id, code and name are written.
                Dim myCurrentRow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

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

                With myCurrentRow
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                End With

                ' The first save inserts a line that is new or updates one already stored.
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Only a line stored for the first time by the save above lacks idtrandet. It gets
                ' the insert id from GetLastID and is saved again, while a line stored earlier
                ' keeps its own id.
                If IsDBNull(myCurrentRow("idtrandet")) = True Then
                    myCurrentRow("idtrandet") = GetLastID()
                End If

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myCurrentRow = Nothing

                ' Focus moves to the debit cell of the same line, where the amount is entered
                ' next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("debit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
