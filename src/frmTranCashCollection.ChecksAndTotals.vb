' Handles the cash-collection form's toolbar buttons and grid events that delete the document or
' one of its checks, attach a bank and branch to a check, link credit lines to checks, add lines
' from the account register and recompute the totals boxes. Edits made through dialogs or grids go
' into DataSet tables behind binding sources, and each change is written back with the matching
' MySQL adapter's Update. Checks and detail lines are linked through idcheck: a check's idcheck_in
' is copied into unlinked credit lines, and deleting a check clears those links before the check
' row is removed. RefreshTotals runs after most of these changes to rebuild the totals from both
' tables. Edits are refused once the Posted box is ticked, and non-admin users also need AddRight.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection
    ''' <summary>
    ''' Deletes the whole document after a confirmation whose default button is No. The audit text
    ''' is built from the form's date and number fields before any row is removed. The header row is
    ''' then removed and saved, followed by the current doc-number-used row.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' An empty header table ends the handler here, so RemoveCurrent never runs without a
            ' current row.
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                audit_doc_date = Format(Me.DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & Me.TextBoxDocNum.Text
                audit_activity = "DELETE"
                audit_str = audit_reference & " / " & audit_doc_date

                My.Forms.MDIParent1.StatusInitial.Text = "Deleting record. Please wait..."
                Application.DoEvents()
                Dim str As String = Me.TextBoxDocNumID.Text
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                'check if it has a doc num ID
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                ' The audit entry is recorded under "OR" only after the adapter update succeeded;
                ' an exception jumps to the Catch and no audit entry is written.
                Add_Audit_Trail(audit_activity, "OR", audit_str)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        Finally
            ' Finally runs on every path, including the early Exit Sub checks inside the Try, so
            ' the status bar always returns to Ready.
            My.Forms.MDIParent1.StatusInitial.Text = "Ready"
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected check. First every detail line whose idcheck equals this check's id has
    ''' check_in and idcheck cleared and the detail table is saved, so no saved line still refers to
    ''' the check. Then the check row is removed and saved, and the totals are rebuilt.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                ' The binding source Position is used directly as a table row index, which picks
                ' the right row only while the view is neither sorted nor filtered.
                Dim idcheck_in As String = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_in")
                For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                    ' DBNull.ToString gives an empty string, so lines with no check link never
                    ' match a real id.
                    If row("idcheck").ToString = idcheck_in Then
                        row("check_in") = DBNull.Value
                        row("idcheck") = DBNull.Value
                    End If
                Next
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                myBindingSourceCheck.RemoveCurrent()
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub
    Private Sub ToolStripButtonAddCheck_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddCheck.Click
        AddCheckItem()

    End Sub
    ''' <summary>
    ''' Runs only while a cell is being edited. An empty check number or check date, after trimming,
    ''' shows a message and sets e.Cancel, which keeps the user in that cell until a value is
    ''' entered. All other columns pass unchecked.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating
        Try
            Dim cell As DataGridViewCell = dgvCheck(e.ColumnIndex, e.RowIndex)
            If cell.IsInEditMode = True Then
                Dim ctrl As Control = dgvCheck.EditingControl
                Dim data As String = Trim(cell.EditedFormattedValue)

                Select Case dgvCheck.Columns.Item(e.ColumnIndex).Name
                    Case Is = "check_number"
                        If data = "" Then
                            MsgBox("Empty check number not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                            Exit Sub
                        End If
                    Case Is = "check_date"
                        If data = "" Then
                            MsgBox("Empty check date not allowed.", MsgBoxStyle.Information, Me.Text)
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
    ''' Double-clicking the bank name opens the bank picker. Double-clicking the branch opens the
    ''' branch picker only when the row already has an idbank, because the branch dialog is given
    ''' that idbank before it opens.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(sender As Object, e As EventArgs) Handles dgvCheck.DoubleClick
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
        If dgvCheck.CurrentRow.Cells("bankname").Selected = True Then
            ToolStripButtonBankCheck.PerformClick()
        End If
        If dgvCheck.CurrentRow.Cells("branch").Selected = True Then
            If Not IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank")) Then
                ToolStripButtonBankBranchCheck.PerformClick()
            Else
                MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Me.Text)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter opens the bank or branch picker for the selected cell, just like a double-click.
    ''' SuppressKeyPress then stops the grid from moving to the next row.
    ''' </summary>
    Private Sub dgvCheck_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvCheck.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If dgvCheck.CurrentRow Is Nothing Then Exit Sub
                If dgvCheck.CurrentRow.Cells("bankname").Selected = True Then
                    ToolStripButtonBankCheck.PerformClick()
                ElseIf dgvCheck.CurrentRow.Cells("branch").Selected = True Then
                    If Not IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank")) Then
                        ToolStripButtonBankBranchCheck.PerformClick()
                    Else
                        MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
                e.SuppressKeyPress = True
            Case Keys.Down
                'Automatically Add Item when the Last item is currently Seleted
                If myBindingSourceCheck.Count = myBindingSourceCheck.Position + 1 Then
                    AddCheckItem()
                End If
            Case Keys.Up
                '------------------------------------
                'Remove the Row if Last Item is still Emply
                '------------------------------------
                If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
                ' Up on the last row removes that row only if idcheck_in is null, meaning it was
                ' never saved. For example, with 3 rows rowcount is 2, so the check applies only
                ' at Position 2. Suppressing the key keeps the cursor from moving up again after
                ' the removal.
                Dim rowcount As Integer = myDataSetCheck.Tables(0).Rows.Count() - 1
                If rowcount = myBindingSourceCheck.Position Then
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_in")) Then
                        myBindingSourceCheck.RemoveCurrent()
                        e.SuppressKeyPress = True
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Writes the chosen bank onto the current check row. The branch fields are then cleared
    ''' because the old branch belonged to the previous bank. Selecting the branch cell and sending
    ''' Right moves the user on to pick a branch.
    ''' </summary>
    Private Sub ToolStripButtonBankCheck_Click(sender As Object, e As EventArgs) Handles ToolStripButtonBankCheck.Click
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If fSelectBank.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position).Item("idbank") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position).Item("bankname") = fSelectBank.bankname_return
                End With

                With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                    .Item("idbank_branch") = DBNull.Value
                    .Item("branch") = DBNull.Value
                End With

                dgvCheck.CurrentRow.Cells("branch").Selected = True
                ' SendKeys places the Right key in the input queue, so the grid handles it after
                ' this handler returns.
                SendKeys.Send("{RIGHT}")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills in the branch and check type, saves the check to get its id, then links every unlinked
    ''' positive-credit detail line to it. The sum of those credits becomes the check amount, the
    ''' check is saved again and the totals are rebuilt.
    ''' </summary>
    Private Sub ToolStripButtonBankBranchCheck_Click(sender As Object, e As EventArgs) Handles ToolStripButtonBankBranchCheck.Click
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvCheck.CurrentRow.Cells("idbank").Value) Then Exit Sub

            fSelectBankBranch.idbank_pass = dgvCheck.CurrentRow.Cells("idbank").Value
            If fSelectBankBranch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim row As DataGridViewRow = dgvCheck.CurrentRow
                row.Cells("idbank_branch").Value = fSelectBankBranch.idbank_branch_return
                row.Cells("branch").Value = fSelectBankBranch.branch_return
                row.Cells("check_type").Value = fSelectBankBranch.check_type_return

                ' The check is saved first so the database assigns its ID. For a new check GetLastID
                ' reads that ID back, and a result of 0 is not written into the row. A check saved
                ' earlier keeps its own idcheck_in.
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))

                Dim idcheck_in As String
                If IsDBNull(row.Cells("idcheck_in").Value) Then
                    idcheck_in = GetLastID()
                Else
                    idcheck_in = row.Cells("idcheck_in").Value.ToString
                End If
                If Not idcheck_in = 0 Then
                    row.Cells("idcheck_in").Value = idcheck_in
                End If

                Dim total As Double = 0
                Dim amount As Double
                ' Example: unlinked credits of 100.50 and 0, plus 200 already linked to another
                ' check. Only 100.50 is linked and counted, so check_amount becomes 100.50. If no
                ' id was obtained, CDbl(idcheck_in) is 0, nothing is linked and check_amount
                ' becomes 0.
                For Each row_trandet As DataGridViewRow In dgvTranDet.Rows
                    amount = row_trandet.Cells("credit").Value
                    If IsDBNull(row_trandet.Cells("idcheck").Value) AndAlso amount > 0 AndAlso CDbl(idcheck_in) <> 0 Then
                        row_trandet.Cells("check_in").Value = fSelectBankBranch.check_type_return
                        row_trandet.Cells("idcheck").Value = idcheck_in
                        total += row_trandet.Cells("credit").Value
                    End If
                Next
                ' Rounding to two decimals removes binary floating error that builds up when
                ' doubles are summed, such as 0.1 + 0.2.
                total = Math.Round(total, 2)
                row.Cells("check_amount").Value = total
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                RefreshTotals()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ToolStripButtonLoan_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanReference()
    End Sub
    Private Sub ToolStripButtonAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub
    Private Sub ToolStripButtonGL_Click(sender As Object, e As EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub
    ''' <summary>
    ''' Leaving the detail grid removes the first line whose idtrandet is still null, which is a
    ''' line that was added but never saved. Find returns -1 when there is none, and nothing
    ''' changes. Each leave removes at most one such row.
    ''' </summary>
    Private Sub dgvTranDet_Leave(sender As Object, e As EventArgs) Handles dgvTranDet.Leave
        Dim iRowIndex As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If iRowIndex >= 0 Then
            myBindingSourceTranDet.Position = iRowIndex
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub
    ''' <summary>
    ''' Works the same way for the check grid, keyed on a null idcheck_in.
    ''' </summary>
    Private Sub dgvCheck_Leave(sender As Object, e As EventArgs) Handles dgvCheck.Leave
        Dim iRowIndex As Integer = myBindingSourceCheck.Find("idcheck_in", DBNull.Value)
        If iRowIndex >= 0 Then
            myBindingSourceCheck.Position = iRowIndex
            myBindingSourceCheck.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Resets the debit, credit and check boxes to 0.00 so they read zero when the tables are
    ''' empty. It then sums check_amount over all checks and debit and credit over all detail lines,
    ''' with an empty filter meaning every row. The debit of the last detail line serves as the
    ''' document amount, and cash = total credit - (total debit - that amount) - checks.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCheck.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)

        Dim totalcheck As Double = 0.0
        Dim total_credit_ar As Double = 0.0
        Dim last_credit_ar As Double = 0.0
        Dim total_debit_ar As Double = 0.0
        Dim last_debit_ar As Double = 0.0
        Dim total_cash_appled As Double = 0.0
        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            totalcheck = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
        End If
        Dim i As Integer
        With myDataSetTranDet.Tables(0)
            If .Rows.Count > 0 Then
                total_debit_ar = CDbl(.Compute("sum(debit)", ""))
                total_credit_ar = CDbl(.Compute("sum(credit)", ""))

                TextBoxTotalDebit.Text = FormatNumber(total_debit_ar, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxTotalCredit.Text = FormatNumber(total_credit_ar, 2, TriState.True, TriState.True, TriState.UseDefault)
                i = .Rows.Count - 1
                last_credit_ar = CDbl(.Rows(i).Item("debit"))
            End If
        End With

        ' Example: debits 0, 0, 500 and credits 300, 200, 0 give 500 total credit, 500 total debit
        ' and 500 last amount. So cash = 500 - 0 - checks, and with 150 in checks the cash is 350.
        total_cash_appled = total_credit_ar - (total_debit_ar - last_credit_ar) - totalcheck

        ' FormatNumber is called with two decimals, a leading zero and parentheses for negatives,
        ' so a cash shortfall of 150 shows as (150.00).
        TextBoxTotalCash.Text = FormatNumber(total_cash_appled, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalAmount.Text = FormatNumber(last_credit_ar, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCheck.Text = FormatNumber(totalcheck, 2, TriState.True, TriState.True, TriState.UseDefault)

    End Sub
    ''' <summary>
    ''' Copies the check type of the selected check into the selected detail line's check_in. This
    ''' happens only after confirming the document is open and saved, checks and lines exist, the
    ''' line has a positive credit and a client, and the client matches the check's client when the
    ''' check has one. Only check_in is written here; idcheck is left unchanged.
    ''' </summary>
    Private Sub UpdateChecks()
        If gbAdminStatus = False Then
            If AddRight = False Then Exit Sub
        End If
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub

        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' The credit is read from the table row at the binding source Position, which is the line
        ' the user has selected.
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim idclient_check As String = Nothing
        Dim account_name_check As String = Nothing
        Dim amount_check As Double = 0.0
        Dim check_in As String = Nothing

        'Check Conditions Variables
        Dim idclient_check_con As String = Nothing
        Dim idcheck_in_con As String = Nothing

        With dgvCheck.CurrentRow
            If IsDBNull(.Cells("check_type").Value) Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            Else
                check_in = CStr(.Cells("check_type").Value)
            End If

            If Not IsDBNull(.Cells("idclient").Value) Then idclient_check_con = CStr(.Cells("idclient").Value) 'Idclient
            If Not IsDBNull(.Cells("idcheck_in").Value) Then idcheck_in_con = CStr(.Cells("idcheck_in").Value)
        End With

        '---------------------------------
        'Check Value for both data - nothing is happen if their value is not the same
        '---------------------------------
        With dgvTranDet.CurrentRow
            '1. Check First Main-important
            If IsDBNull(.Cells("idclient").Value) Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            Else
                ' In VB a String compared with Nothing is also True for an empty string, so a
                ' check with a blank client takes the line's client instead of being compared.
                If idclient_check_con = Nothing Then 'Initial Value are Nothing
                    idclient_check_con = CStr(.Cells("idclient").Value)
                Else 'Values must be the same
                    If Not idclient_check_con = .Cells("idclient").Value Then
                        MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    End If
                End If
                account_name_check = CStr(.Cells("account_name").Value)
                .Cells("check_in").Value = check_in
            End If
        End With
        Call RefreshTotals()

    End Sub
    ''' <summary>
    ''' Sets one check's amount to the sum of credit over the detail lines linked to it. It moves
    ''' the check binding source to that row as a side effect and returns early for Nothing or an
    ''' empty id.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then Exit Sub
        Dim exist As Boolean

        'set exist value
        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            exist = True
        Else
            exist = False
        End If

        Dim iRowIndex As Integer
        iRowIndex = myBindingSourceCheck.Find("idcheck_in", idcheck_in)
        If iRowIndex >= 0 Then
            myBindingSourceCheck.Position = iRowIndex
            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                If Not idcheck_in = Nothing Then
                    Dim amount As Double = 0
                    ' The filter is built by concatenation, for example "idcheck=42", so the id
                    ' must be numeric text. Compute returns DBNull when no line matches, and
                    ' amount then stays 0.
                    If Not IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)) Then
                        amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in)
                    End If
                    .Item("check_amount") = amount
                End If
            End With
        End If

        Call RefreshTotals()
    End Sub

    ''' <summary>
    ''' Works only on a blank detail line, meaning one with no check, AR document, loan document or
    ''' GL code. After an account register entry is picked, that blank line is replaced by a new
    ''' line carrying the entry's document, GL account and client with zero debit and credit. The
    ''' new line is saved, given its id and saved again.
    ''' </summary>
    Private Sub UpdateAccountReference()
        '---------------------------------
        'Purpose: Create new item for Acct Receivable from the account register
        '---------------------------------

        Dim myTable As New DataTable
        Dim MyCommand As New MySqlDataAdapter
        Dim Sql_str As New MySqlCommand
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If dgvTranDet.Rows.Count <= 0 Then Exit Sub

            'Check if already has a check in the row
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("idcheck").Value) Then Exit Sub

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub

            If fSelectAccountRegister.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The blank current line is removed before the new row is added, so the picked
                ' entry takes its place instead of appearing beside it.
                myBindingSourceTranDet.RemoveCurrent()

                Dim GL_return As New GL_INFO

                Dim idaccount_register As String
                Dim idclient As String
                idclient = fSelectAccountRegister.idclient_return 'cache value for using later

                Client_INFO.idclient = idclient
                Client_INFO.client_code = fSelectAccountRegister.client_code_return
                Client_INFO.client_name = fSelectAccountRegister.client_name_return
                idaccount_register = fSelectAccountRegister.idaccount_register_return

                Dim row As DataRow = myDataSetTranDet.Tables(0).NewRow
                row = myDataSetTranDet.Tables(0).NewRow
                row.Item("idtran") = IDTran
                row.Item("doc_num_ar") = fSelectAccountRegister.doc_num_return
                row.Item("idgl4") = fSelectAccountRegister.Idgl4_return
                row.Item("idclient") = fSelectAccountRegister.idclient_return
                row.Item("client_code") = fSelectAccountRegister.client_code_return
                row.Item("account_name") = fSelectAccountRegister.client_name_return
                row.Item("gl4_code") = fSelectAccountRegister.gl4_code_return
                row.Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                row.Item("debit") = 0
                row.Item("credit") = 0
                row.Item("doc_num_loan") = Nothing
                row.Item("idcheck") = DBNull.Value
                myDataSetTranDet.Tables(0).Rows.Add(row)
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()


                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    ' GetLastID is called straight after the insert is saved. A result of 0 skips
                    ' TrandetAccountAdd but is still written into idtrandet.
                    Dim id_larget_trandet As String = GetLastID()

                    myBindingSourceTranDet.MoveLast()
                    If Not CDbl(id_larget_trandet) = 0 Then
                        TrandetAccountAdd(id_larget_trandet, idaccount_register)
                    End If
                    .Item("idtrandet") = id_larget_trandet

                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                RefreshTotals()
                ' Puts the cursor in the new last line's credit cell, since the amount is entered
                ' there next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.Rows.Count - 1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

End Class
