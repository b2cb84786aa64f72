' Handles the toolbar buttons and grid events of a cash collection document: deleting the whole
' document, adding, deleting and filling in check rows, and replacing a detail line with an
' account-register line. Every edit goes through a BindingSource, then EndEdit, then the matching
' MySQL adapter's Update, which writes the bound DataTable to the database. A check row and the
' detail lines it pays are linked when a line's idcheck equals the check's idcheck_in, and a
' check's amount is built from the credit of its linked lines. Most editing handlers stop when the
' user has neither admin status nor AddRight, or when the document is marked posted, and
' RefreshTotals recomputes the total boxes after each change.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollectionReprint
    Inherits System.Windows.Forms.Form

#Region "TranDetails"

    ''' <summary>
    ''' Deletes the whole document. The current header row is removed and saved, the matching
    ''' used-number row is dropped, the data is reloaded, and the audit entry is written only after
    ''' the delete succeeds.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Either admin status or AddRight is enough to go on; the handler stops only when both
            ' are False.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub


            If CheckBoxPosted.Checked Then Exit Sub

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' DefaultButton2 makes No the default choice, so pressing Enter at the prompt does
                ' not delete.
                If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then

                    'audit trail
                    audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                    ' For document number 123 the audit text becomes "#123 / " followed by the
                    ' yyyy-MM-dd document date.
                    audit_reference = "#" & TextBoxDocNum.Text
                    audit_activity = "DELETE"
                    audit_str = audit_reference & " / " & audit_doc_date


                    MDIParent1.StatusInitial.Text = "Deleting record. Please wait..."
                    ' DoEvents lets the status label repaint before the database call blocks the
                    ' UI thread.
                    Application.DoEvents()

                    Dim DocNumID As String = TextBoxDocNumID.Text

                    ' RemoveCurrent marks the bound row deleted, EndEdit commits any pending edit,
                    ' and Update then sends the DELETE for that row.
                    myBindingSourceTran.RemoveCurrent()
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    ' RemoveCurrent is guarded because calling it on an empty binding source
                    ' throws.
                    If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                        myBindingSourceDocNumUsed.RemoveCurrent()
                    End If

                    If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                        Call RefreshData()
                    End If

                    'audit trail
                    Call Add_Audit_Trail(audit_activity, "OR", audit_str)

                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' Runs on every exit path, including a No answer, an early Exit Sub and an exception,
            ' so the status bar never stays on "Deleting".
            MDIParent1.StatusInitial.Text = "Ready."
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current check. Detail lines linked to it are unlinked and saved first, so no
    ''' saved line still points to the check when its row is deleted. The check row is then removed
    ''' and saved, and the totals are recomputed.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub

            If myDataSetCheck.Tables(0).Rows.Count = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                ' The id is read as text, and each line's idcheck is compared through ToString, so
                ' lines with a DBNull idcheck become "" and never match a real id.
                Dim idcheck_in As String = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_in")
                For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                    If row.Item("idcheck").ToString = idcheck_in Then
                        row.Item("check_in") = System.DBNull.Value
                        row.Item("idcheck") = System.DBNull.Value
                    End If
                Next
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myBindingSourceCheck.RemoveCurrent()
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))

                Call RefreshTotals()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        Call AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonAddCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddCheck.Click
        Call AddCheckItem()
    End Sub

    ''' <summary>
    ''' Validates only while the cell is being edited. A blank check number or date, including one
    ''' made only of spaces (which Trim reduces to ""), sets e.Cancel and keeps the user in the
    ''' cell.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating
        Try
            Dim dgv As DataGridViewCell = dgvCheck(e.ColumnIndex, e.RowIndex)
            Dim editControl As Control

            If dgv.IsInEditMode = True Then
                editControl = dgvCheck.EditingControl
                Dim newValue As String = Trim(dgv.EditedFormattedValue)

                Select Case dgvCheck.Columns(e.ColumnIndex).Name

                    Case "check_number"
                        If newValue = "" Then
                            MsgBox("Empty check number not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                            Exit Sub
                        End If

                    Case "check_date"
                        If newValue = "" Then
                            MsgBox("Empty check date not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                            Exit Sub
                        End If

                End Select

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the bank cell opens the bank picker. The branch picker opens only once the
    ''' row has an idbank, because branches are chosen per bank.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.DoubleClick
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
        If dgvCheck.CurrentRow.Cells("bankname").Selected = True Then ToolStripButtonBankCheck.PerformClick()
        If dgvCheck.CurrentRow.Cells("branch").Selected = True Then
            If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank")) = False Then
                ToolStripButtonBankBranchCheck.PerformClick()
            Else
                MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Text)
            End If
        End If
    End Sub

    Private Sub dgvCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCheck.KeyDown
        Select Case e.KeyCode
            ' Enter behaves like a double-click on the bank or branch cell, and SuppressKeyPress
            ' stops the grid from also moving to the next row.
            Case Keys.Enter
                If dgvCheck.CurrentRow Is Nothing Then Exit Sub
                If dgvCheck.CurrentRow.Cells("bankname").Selected = True Then
                    ToolStripButtonBankCheck.PerformClick()
                ElseIf dgvCheck.CurrentRow.Cells("branch").Selected = True Then
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank")) = False Then
                        ToolStripButtonBankBranchCheck.PerformClick()
                    Else
                        MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Text)
                    End If
                End If
                e.SuppressKeyPress = True
            Case Keys.Down
                ' Position + 1 = Count means the cursor is on the last check, so pressing Down
                ' there appends a new check row through AddCheckItem.
                If myBindingSourceCheck.Position + 1 = myBindingSourceCheck.Count Then
                    Call AddCheckItem()
                End If
            Case Keys.Up
                If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
                ' Pressing Up on the last row discards it only if it was never saved (idcheck_in
                ' is DBNull). For example, with 3 rows and position 2 the new blank row is removed
                ' instead of being left behind.
                Dim rowIndex As Integer = myDataSetCheck.Tables(0).Rows.Count - 1
                If rowIndex = myBindingSourceCheck.Position Then
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_in")) = True Then
                        myBindingSourceCheck.RemoveCurrent()
                        e.SuppressKeyPress = True
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Writes the chosen bank into the current check row and clears its branch fields, since a
    ''' branch picked earlier belongs to the previous bank.
    ''' </summary>
    Private Sub ToolStripButtonBankCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBankCheck.Click
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

            If fSelectBank.ShowDialog() = DialogResult.OK Then

                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position).Item("idbank") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position).Item("bankname") = fSelectBank.bankname_return
                End With

                With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                    .Item("idbank_branch") = System.DBNull.Value
                    .Item("branch") = System.DBNull.Value
                End With

                ' Selects the branch cell and sends a Right arrow keystroke to the focused
                ' control, moving the user on toward the branch entry.
                dgvCheck.CurrentRow.Cells("branch").Selected = True
                SendKeys.Send("{RIGHT}")

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a branch for the current check and ties unlinked lines to it. The check is saved first
    ''' so it gets an id; then each detail line with positive credit and no check gets this check's
    ''' type and id, and the check amount is set from those lines.
    ''' </summary>
    Private Sub ToolStripButtonBankBranchCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBankBranchCheck.Click
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub


            With dgvCheck
                If IsDBNull(.CurrentRow.Cells("idbank").Value) Then Exit Sub
            End With

            ' The bank id is passed to the branch picker before ShowDialog so the picker can limit
            ' its list to that bank.
            fSelectBankBranch.idbank_pass = dgvCheck.CurrentRow.Cells("idbank").Value

            If fSelectBankBranch.ShowDialog = DialogResult.OK Then

                With dgvCheck.CurrentRow
                    .Cells("idbank_branch").Value = fSelectBankBranch.idbank_branch_return
                    .Cells("branch").Value = fSelectBankBranch.branch_return
                    .Cells("check_type").Value = fSelectBankBranch.check_type_return
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    ' GetLastID runs right after the check insert, so it reads the new check's id;
                    ' a check saved before keeps its own id. A zero result leaves idcheck_in unset
                    ' and ties no lines.
                    Dim CheckID As String
                    If IsDBNull(.Cells("idcheck_in").Value) Then
                        CheckID = GetLastID()
                    Else
                        CheckID = .Cells("idcheck_in").Value.ToString
                    End If
                    If CheckID <> 0 Then
                        .Cells("idcheck_in").Value = CheckID
                    End If

                    ' Only lines linked in this pass are summed into check_amount. For example,
                    ' unlinked credits of 100.25 and 50.10 give a check_amount of 150.35.
                    Dim TotalSumCheck As Double = 0
                    Dim credit_amount As Double

                    For Each row As DataGridViewRow In dgvTranDet.Rows
                        credit_amount = row.Cells("credit").Value
                        If IsDBNull(row.Cells("idcheck").Value) Then
                            ' CDbl(CheckID) <> 0 stops any linking when no check id was obtained.
                            If credit_amount > 0 AndAlso CDbl(CheckID) <> 0 Then
                                row.Cells("check_in").Value = fSelectBankBranch.check_type_return
                                row.Cells("idcheck").Value = CheckID
                                TotalSumCheck = TotalSumCheck + CDbl(row.Cells("credit").Value)
                            End If
                        End If
                    Next

                    TotalSumCheck = Math.Round(TotalSumCheck, 2)
                    .Cells("check_amount").Value = TotalSumCheck
                End With

                ' Saves the check again so the new idcheck_in and check_amount reach the database.
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))

                Call RefreshTotals()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
        Call UpdateLoanReference()
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        Call UpdateAccountReference()
    End Sub

    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        Call UpdateGL()
    End Sub

    ''' <summary>
    ''' When the detail grid loses focus, an unsaved line (idtrandet is DBNull) is removed. Find
    ''' returns only the first match, so at most one such line is dropped each time.
    ''' </summary>
    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        Dim rowIndex As Integer = myBindingSourceTranDet.Find("idtrandet", System.DBNull.Value)
        If rowIndex >= 0 Then
            myBindingSourceTranDet.Position = rowIndex
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Same cleanup for checks: the first check row without an idcheck_in is discarded when focus
    ''' leaves the check grid.
    ''' </summary>
    Private Sub dgvCheck_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.Leave
        Dim rowIndex As Integer = myBindingSourceCheck.Find("idcheck_in", System.DBNull.Value)
        If rowIndex >= 0 Then
            myBindingSourceCheck.Position = rowIndex
            myBindingSourceCheck.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total boxes from the bound tables. All boxes are first reset to 0.00, so they
    ''' show zero when a table is empty.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalCheck.Text = FormatNumber(0, 2, TriState.True, TriState.True)

        Dim TotalCheckSum As Double = 0
        Dim credit_amount As Double = 0
        Dim last_credit_amount As Double = 0
        Dim total_debit As Double = 0
        Dim total_credit As Double = 0
        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            ' An empty filter makes Compute sum check_amount over every check row.
            TotalCheckSum = myDataSetCheck.Tables(0).Compute("sum(check_amount)", CStr(""))
        End If


        With myDataSetTranDet.Tables(0)
            If .Rows.Count > 0 Then
                total_debit = .Compute("sum(debit)", CStr(""))
                total_credit = .Compute("sum(credit)", CStr(""))
                TextBoxTotalDebit.Text = FormatNumber(total_debit, 2, TriState.True, TriState.True)
                TextBoxTotalCredit.Text = FormatNumber(total_credit, 2, TriState.True, TriState.True)
                Dim rowIndex As Integer = .Rows.Count - 1
                ' last_credit_amount is the debit of the last detail row, taken in table order.
                last_credit_amount = .Rows(rowIndex).Item("debit")
            End If
        End With

        ' Cash equals total credit minus the debits other than the last row, minus checks. For
        ' example, credits of 1,000, debits of 1,000 that all sit on the last row, and checks of
        ' 300 give cash 1,000 - 0 - 300 = 700. FormatNumber shows two decimals and puts negative
        ' values in parentheses.
        TextBoxTotalCash.Text = FormatNumber(total_credit - (total_debit - last_credit_amount) - TotalCheckSum, 2, TriState.True, TriState.True)
        TextBoxTotalAmount.Text = FormatNumber(last_credit_amount, 2, TriState.True, TriState.True)
        TextBoxTotalCheck.Text = FormatNumber(TotalCheckSum, 2, TriState.True, TriState.True)
    End Sub

    ''' <summary>
    ''' Copies the current check's type onto the current detail line after several checks: the line
    ''' must have positive credit, the check must have a type, and if the check already has a
    ''' client, it must be the line's client. No adapter Update runs here, so the change exists only
    ''' in the bound table.
    ''' </summary>
    Private Sub UpdateChecks()
        If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub

        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' The current detail line is found through the binding source position, not through the
        ' grid row.
        If Not (myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0) Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim idclient As String = Nothing
        Dim account_name As String = Nothing
        Dim val_amount As Double = 0
        Dim check_type As String = Nothing
        Dim idcheck_in As String = Nothing
        Dim sorNUM As String = Nothing

        With dgvCheck.CurrentRow
            If IsDBNull(.Cells("check_type").Value) Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Text)
                Exit Sub
            Else
                check_type = .Cells("check_type").Value
            End If

            If Not IsDBNull(.Cells("idclient").Value) Then idclient = .Cells("idclient").Value
            If Not IsDBNull(.Cells("idcheck_in").Value) Then idcheck_in = .Cells("idcheck_in").Value
        End With


        With dgvTranDet.CurrentRow
            If IsDBNull(.Cells("idclient").Value) Then MsgBox("No client found.", MsgBoxStyle.Information, Text) : Exit Sub
            ' VB's = Nothing is also True for an empty string, so a check without a client takes
            ' the line's client.
            If idclient = Nothing Then
                idclient = .Cells("idclient").Value
            Else
                If Not idclient = .Cells("idclient").Value Then MsgBox("Client is not the same.", MsgBoxStyle.Information, Text) : Exit Sub
            End If

            account_name = .Cells("account_name").Value
            .Cells("check_in").Value = check_type
        End With


        Call RefreshTotals()

    End Sub

    ''' <summary>
    ''' Moves to the check with the given id and sets its check_amount to the sum of credit over the
    ''' lines linked to it. For id 15 the filter is "idcheck=15", and the amount stays 0 when
    ''' Compute finds no lines and returns DBNull.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then Exit Sub
        Dim existing As Boolean = If(myDataSetCheck.Tables(0).Rows.Count > 0, True, False)

        Dim rowIndex As Integer
        rowIndex = myBindingSourceCheck.Find("idcheck_in", idcheck_in)
        If rowIndex >= 0 Then
            myBindingSourceCheck.Position = rowIndex
            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                If Not idcheck_in = Nothing Then
                    Dim credit As Double = 0
                    If Not IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", CStr("idcheck=") & idcheck_in.ToString)) Then
                        credit = myDataSetTranDet.Tables(0).Compute("sum(credit)", CStr("idcheck=") & idcheck_in)
                    End If
                    .Item("check_amount") = credit
                End If
            End With
        End If

        Call RefreshTotals()

    End Sub

    ''' <summary>
    ''' Replaces the current plain detail line with an account-register line chosen in a picker. The
    ''' old line is removed, a new line with zero debit and credit is added and saved, its id is
    ''' read back and linked to the register entry, and focus moves to its credit cell.
    ''' </summary>
    Private Sub UpdateAccountReference()
        'update accounts except checks
        Dim MyDataTable As New DataTable
        Dim MySQLAdapter As New MySqlDataAdapter
        Dim MySQLCmd As New MySqlCommand

        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Only plain lines can be replaced; lines already tied to a check, an account
            ' document, a loan or a GL account are left alone.
            If dgvTranDet.Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("idcheck").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub 'disallow loans
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub  'disallow gl

            If fSelectAccountRegister.ShowDialog = DialogResult.OK Then

                ' The old line is removed before the new one is added, so the following Update
                ' both deletes the old row and inserts the new one.
                myBindingSourceTranDet.RemoveCurrent()

                Dim acct_info As New GL_INFO

                Dim idaccount_register As String
                Dim idclient As String
                idclient = fSelectAccountRegister.idclient_return

                ' The chosen client's id, code and name are stored in the Client_INFO fields as
                ' well as in the new row.
                Client_INFO.idclient = idclient
                Client_INFO.client_code = fSelectAccountRegister.client_code_return
                Client_INFO.client_name = fSelectAccountRegister.client_name_return
                idaccount_register = fSelectAccountRegister.idaccount_register_return

                Dim rowItem As DataRow = myDataSetTranDet.Tables(0).NewRow
                rowItem = myDataSetTranDet.Tables(0).NewRow
                rowItem("idtran") = IDTran
                rowItem("doc_num_ar") = fSelectAccountRegister.doc_num_return
                rowItem("idgl4") = fSelectAccountRegister.Idgl4_return
                rowItem("idclient") = fSelectAccountRegister.idclient_return
                rowItem("client_code") = fSelectAccountRegister.client_code_return
                rowItem("account_name") = fSelectAccountRegister.client_name_return
                rowItem("gl4_code") = fSelectAccountRegister.gl4_code_return
                rowItem("gl4_name") = fSelectAccountRegister.gl4_name_return
                rowItem("debit") = 0
                rowItem("credit") = 0
                rowItem("doc_num_loan") = Nothing
                rowItem("idcheck") = DBNull.Value
                myDataSetTranDet.Tables(0).Rows.Add(rowItem)

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' MoveLast points at the row just appended, so the id read next is written into
                ' that new line.
                myBindingSourceTranDet.MoveLast()
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    ' GetLastID is called right after the insert, so it returns the new line's id.
                    Dim lastID As String = GetLastID()
                    myBindingSourceTranDet.MoveLast()

                    ' A zero id skips the account link but is still written into idtrandet.
                    If lastID <> 0 Then
                        Call ModuleCommands.TrandetAccountAdd(lastID, idaccount_register)
                    End If
                    .Item("idtrandet") = lastID
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With

                Call RefreshTotals()
                ' Focus goes to the credit cell of the new last line, because the line was added
                ' with zero amounts and needs a credit entered.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.Rows.Count - 1)


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

End Class
