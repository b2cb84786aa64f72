' Handles the transaction-document delete and the check grid of the cash collection form, and
' links credit lines in the detail grid to a check. Each grid edits a DataSet table through a
' binding source, and a matching MySQL adapter writes changes back. New rows are saved first, and
' their database id is then read with GetLastID and written back into the row. Picking a bank and
' then a branch for a check saves it and tags the untagged credit lines with its id. Every change
' ends in RefreshTotals, and a checked CheckBoxPosted blocks the edit paths that test it.
Imports MySql.Data.MySqlClient
Imports PririBex.ModuleStructures
Partial Public Class frmTranCashCollection2
    Inherits System.Windows.Forms.Form

#Region "MENU's"
#Region "Transaction"
    ''' <summary>
    ''' Deletes the loaded document after confirmation: removes the header row and saves the
    ''' deletion, drops the current used-document-number row if there is one, calls RefreshData when
    ''' rows remain, and calls DocumentUnUsed with the saved number. Exits early unless the user is
    ''' admin or has AddRight, the document is not posted and a header row is loaded.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                lblStatus.ForeColor = Color.Green
                lblStatus.Text = "Deleting record. Please wait..."
                ' DoEvents lets the status label repaint before the blocking database work starts.
                Application.DoEvents()
                ' The number is read before RemoveCurrent, because afterwards the bound text box
                ' would show another row's value or nothing.
                Dim DocNum As String = TextBoxDocNumID.Text
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If
                DocumentUnUsed(DocNum)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The Finally block resets the status label whether the delete finished, was declined
            ' at the prompt, or raised an error.
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
        End Try
    End Sub
#End Region
#Region "Check"
    ''' <summary>
    ''' Deletes the selected check. First it clears check_in and idcheck on every detail row whose
    ''' idcheck matches the check's idcheck_in and saves those detail rows. Only then does it remove
    ''' and save the check row, so no detail line keeps pointing at the removed id. Totals are
    ''' recomputed at the end.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count = 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                ' The id is held as a string because the match below compares against each detail
                ' row's idcheck converted with ToString.
                Dim idcheck As String = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_in")

                For Each drow As DataRow In myDataSetTranDet.Tables(0).Rows
                    If drow.Item("idcheck").ToString = idcheck Then
                        drow.Item("check_in") = DBNull.Value
                        drow.Item("idcheck") = DBNull.Value
                    End If
                Next
                ' Detail rows are saved before the check row is removed and saved.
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
    Private Sub ToolStripButtonAddTranDet_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub
    Private Sub ToolStripButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddCheck.Click
        AddCheckItem()
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' While a cell is in edit mode, a blank check_number or check_date is refused. Setting
    ''' e.Cancel keeps the user in that cell until a non-blank value is typed. Trim makes a value of
    ''' only spaces count as blank. Other columns are not checked.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating
        Try
            Dim cell As DataGridViewCell = Me.dgvCheck.Item(e.ColumnIndex, e.RowIndex)
            If cell.IsInEditMode Then
                Dim txt As Control = Me.dgvCheck.EditingControl
                Dim newValue As String = Trim(cell.EditedFormattedValue)

                Select Case Me.dgvCheck.Columns(e.ColumnIndex).Name
                    Case "check_number"
                        If newValue = "" Then
                            MsgBox("Empty check number not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                            Exit Sub
                        End If
                    Case "check_date"
                        If newValue = "" Then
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
    ''' Double-clicking the bankname cell opens the bank picker. Double-clicking branch opens the
    ''' branch picker, but only when the current check row already has an idbank, because the branch
    ''' picker is given that bank id.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvCheck.DoubleClick
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
        If dgvCheck.CurrentRow.Cells("bankname").Selected Then
            ToolStripButtonBankCheck.PerformClick()
        End If
        If dgvCheck.CurrentRow.Cells("branch").Selected Then
            If Not IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank")) Then
                ToolStripButtonBankBranchCheck.PerformClick()
            Else
                MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Me.Text)
            End If

        End If
    End Sub
    Private Sub dgvCheck_GotFocus(sender As Object, e As System.EventArgs) Handles dgvCheck.GotFocus
        ColumnHeaderColor_GotFocus(dgvCheck)
    End Sub
    ''' <summary>
    ''' Keyboard handling for the check grid: Enter opens a picker, Down on the last row appends a
    ''' row, and Up on the last row discards it when it has no id.
    ''' </summary>
    Private Sub dgvCheck_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvCheck.KeyDown
        Select Case e.KeyCode
            ' Enter acts like a double-click on bankname or branch.
            Case Keys.Enter
                If dgvCheck.CurrentRow Is Nothing Then Exit Sub
                If dgvCheck.CurrentRow.Cells("bankname").Selected Then
                    ToolStripButtonBankCheck.PerformClick()
                ElseIf dgvCheck.CurrentRow.Cells("branch").Selected Then
                    If Not IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank")) Then
                        ToolStripButtonBankBranchCheck.PerformClick()
                    Else
                        MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
                ' SuppressKeyPress stops the grid's own Enter handling, which would move to the
                ' next row.
                e.SuppressKeyPress = True
            Case Keys.Down
                ' Down adds a row only from the last row, e.g. Count 3 and Position 2 gives 3 = 2
                ' + 1.
                If myBindingSourceCheck.Count = myBindingSourceCheck.Position + 1 Then
                    AddCheckItem()
                End If
            Case Keys.Up
                If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
                Dim drow As Integer = myDataSetCheck.Tables(0).Rows.Count - 1
                If drow = myBindingSourceCheck.Position Then
                    ' The last row is discarded on Up only while idcheck_in is DBNull, meaning no
                    ' database id has been assigned to it. Rows that have an id are kept.
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_in")) Then
                        myBindingSourceCheck.RemoveCurrent()
                        e.SuppressKeyPress = True
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Writes the bank chosen in fSelectBank into the current check row. It then clears
    ''' idbank_branch and branch, since a branch picked earlier belongs to the previous bank.
    ''' Finally it selects the branch cell and moves on to it.
    ''' </summary>
    Private Sub ToolStripButtonBankCheck_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonBankCheck.Click
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If fSelectBank.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position).Item("idbank") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position).Item("bankname") = fSelectBank.bankname_return
                End With
                With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                    .Item("idbank_branch") = DBNull.Value
                    .Item("branch") = DBNull.Value
                End With
                dgvCheck.CurrentRow.Cells("branch").Selected = True
                ' SendKeys queues a Right-arrow keystroke to the focused control, so the grid
                ' moves its current cell as if the user pressed it.
                SendKeys.Send("{RIGHT}")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Completes a check after a branch is picked. It writes the branch, check_type and
    ''' idbank_branch, saves the check, and gets its id. It then tags every untagged detail row with
    ''' positive credit with that id and check_type, stores their rounded sum as check_amount, saves
    ''' again and refreshes totals.
    ''' </summary>
    Private Sub ToolStripButtonBankBranchCheck_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonBankBranchCheck.Click
        Try
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvCheck.CurrentRow.Cells("idbank").Value) Then Exit Sub
            ' The branch dialog is given the current bank id.
            fSelectBankBranch.idbank_pass = dgvCheck.CurrentRow.Cells("idbank").Value
            If fSelectBankBranch.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvCheck.CurrentRow
                    .Cells("idbank_branch").Value = fSelectBankBranch.idbank_branch_return
                    .Cells("branch").Value = fSelectBankBranch.branch_return
                    .Cells("check_type").Value = fSelectBankBranch.check_type_return
                    ' Captured before the save: a DBNull id here marks a row that this save
                    ' inserts, so its id must come from GetLastID right afterwards.
                    Dim saved_checkin As Boolean = Not IsDBNull(.Cells("idcheck_in").Value)
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    ' For a new row the id is read right after that save. A value of 0 leaves
                    ' idcheck_in unset. A row saved earlier keeps its own id.
                    Dim lastid_checkin As String
                    If saved_checkin Then
                        lastid_checkin = .Cells("idcheck_in").Value.ToString
                    Else
                        lastid_checkin = GetLastID()
                        If lastid_checkin <> 0 Then
                            .Cells("idcheck_in").Value = lastid_checkin
                        End If
                    End If
                    ' Only rows tagged in this loop are added to total_check. Example: untagged
                    ' credits 100.50, 0 and 49.499 tag the first and third rows. Their sum,
                    ' 149.999, rounds to 150.00 for check_amount.
                    Dim total_check As Double = 0
                    For Each dgvrow As DataGridViewRow In dgvTranDet.Rows
                        Dim credit As Double = dgvrow.Cells("credit").Value
                        If IsDBNull(dgvrow.Cells("idcheck").Value) AndAlso credit > 0 AndAlso CDbl(lastid_checkin) <> 0 Then
                            dgvrow.Cells("check_in").Value = fSelectBankBranch.check_type_return
                            dgvrow.Cells("idcheck").Value = lastid_checkin
                            total_check = total_check + dgvrow.Cells("credit").Value
                        End If
                    Next

                    total_check = Math.Round(total_check, 2)
                    .Cells("check_amount").Value = total_check
                End With

                ' This second save writes check_amount and any idcheck_in assigned above to the
                ' check table.
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))

                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonLoan_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanReference()
    End Sub
    Private Sub ToolStripButtonAccount_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub
    Private Sub ToolStripButtonGL_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    ''' <summary>
    ''' On leaving the detail grid, removes the first row whose idtrandet is DBNull, meaning a row
    ''' added but not yet given an id. Find returns -1 when there is none, so nothing is removed.
    ''' One such row is removed per leave.
    ''' </summary>
    Private Sub dgvTranDet_Leave(sender As Object, e As System.EventArgs) Handles dgvTranDet.Leave
        Dim idx As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If idx >= 0 Then
            myBindingSourceTranDet.Position = idx
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub
    ''' <summary>
    ''' Same cleanup for the check grid, keyed on idcheck_in.
    ''' </summary>
    Private Sub dgvCheck_Leave(sender As Object, e As System.EventArgs) Handles dgvCheck.Leave
        Dim idx As Integer = myBindingSourceCheck.Find("idcheck_in", DBNull.Value)
        If idx >= 0 Then
            myBindingSourceCheck.Position = idx
            myBindingSourceCheck.RemoveCurrent()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the footer totals from both tables. Checks sum check_amount, and debit and credit
    ''' sum over all detail rows. The amount is the debit of the last detail row. Cash is credit
    ''' minus the other debits minus checks. Example: credit 1000, debit 300 whose last row is 200,
    ''' and checks 400 give cash 1000 - 100 - 400 = 500.
    ''' </summary>
    Private Sub RefreshTotals()
        ' Debit, credit and check boxes start at 0.00, so empty tables still show zero.
        Me.TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        Me.TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        Me.TextBoxTotalCheck.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)

        Dim Total_check As Double = 0
        Dim total_cash As Double = 0
        Dim total_net As Double = 0
        Dim total_amount As Double = 0
        Dim total_credit As Double = 0
        Dim total_debit As Double = 0

        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            Total_check = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
        End If
        With myDataSetTranDet.Tables(0)

            If .Rows.Count > 0 Then
                total_debit = .Compute("sum(debit)", "")
                total_credit = .Compute("sum(credit)", "")
                Me.TextBoxTotalDebit.Text = FormatNumber(total_debit, 2, TriState.True, TriState.True, TriState.UseDefault)
                Me.TextBoxTotalCredit.Text = FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault)

                ' The last row is taken by table index, not by grid sort order.
                Dim idx As Integer = .Rows.Count - 1
                total_amount = .Rows(idx).Item("debit")
            End If
        End With
        total_cash = (total_credit) - (total_debit - total_amount) - Total_check
        Me.TextBoxTotalCash.Text = FormatNumber(total_cash, 2, TriState.True, TriState.True, TriState.UseDefault)
        Me.TextBoxTotalAmount.Text = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
        Me.TextBoxTotalCheck.Text = FormatNumber(Total_check, 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub
    ''' <summary>
    ''' Copies the current check's check_type into check_in of the current detail row, then
    ''' refreshes totals. It requires rights, a nonzero IDTran, an unposted document, rows in both
    ''' tables, positive credit on the current detail row, and a check_type on the check. Nothing is
    ''' saved here.
    ''' </summary>
    Private Sub UpdateChecks()
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If IDTran = 0 Then Exit Sub
        If CheckBoxPosted.Checked Then Exit Sub
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim idclient As String = Nothing
        Dim account_name As String = Nothing
        Dim total_amount As Double = 0
        Dim check_in As String = Nothing
        Dim idcheck_in As String = Nothing
        Dim idcheck As String = Nothing

        With dgvCheck.CurrentRow
            If IsDBNull(.Cells("check_type").Value) Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            check_in = .Cells("check_type").Value

            If Not IsDBNull(.Cells("idclient").Value) Then
                idclient = .Cells("idclient").Value
            End If

            If Not IsDBNull(.Cells("idcheck_in").Value) Then
                idcheck_in = .Cells("idcheck_in").Value
            End If
        End With

        With dgvTranDet.CurrentRow
            If IsDBNull(.Cells("idclient").Value) Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            'IDCLIENT IN TRANDET CANNOT BE DIFFERENT FROM THE PREVIOUS CLIENT
            If idclient = Nothing Then
                idclient = .Cells("idclient").Value
            Else
                If Not idclient = .Cells("idclient").Value Then
                    MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If
            End If

            account_name = .Cells("account_name").Value
            .Cells("check_in").Value = check_in
        End With
        RefreshTotals()
    End Sub
    ''' <summary>
    ''' Moves to the check with the given id and sets its check_amount to the sum of credit over
    ''' detail rows carrying that idcheck. The sum is 0 when Compute returns DBNull because none
    ''' match. The id is joined unquoted into the filter, giving a numeric comparison. Totals
    ''' refresh even when the id is not found.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        If idcheck_in = Nothing Then Exit Sub
        Dim totalrow_check As Boolean = myDataSetCheck.Tables(0).Rows.Count > 0
        Dim idx As Integer = myBindingSourceCheck.Find("idcheck_in", idcheck_in)

        If idx >= 0 Then
            myBindingSourceCheck.Position = idx
            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                If Not idcheck_in = Nothing Then
                    Dim check_amount As Double = 0
                    If Not IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString)) Then
                        check_amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in)
                    End If
                    .Item("check_amount") = check_amount
                End If
            End With
        End If

        RefreshTotals()
    End Sub
    ''' <summary>
    ''' Replaces the current detail row with one built from the account-register dialog. This runs
    ''' only on a blank line: no idcheck, doc_num_ar, doc_num_loan or gl4_code. The new row carries
    ''' account data and zero amounts and is saved. Its id is read with GetLastID, passed to
    ''' TrandetAccountAdd, written into the row, and saved again.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Dim MydataTable As New DataTable
        Dim mysqlDa As New MySqlDataAdapter
        Dim mysqlCmd As New MySqlCommand

        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If dgvTranDet.Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("idcheck").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) Then Exit Sub

            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' This removal is written to the database by the Update that also inserts the new
                ' row.
                myBindingSourceTranDet.RemoveCurrent()
                Dim GL As New GL_INFO
                Dim idclient As String = fSelectAccountRegister.idclient_return
                ' Client_INFO is form-wide state, so the picked client stays available after this
                ' method returns.
                Client_INFO.idclient = idclient
                Client_INFO.client_code = fSelectAccountRegister.client_code_return
                Client_INFO.client_name = fSelectAccountRegister.client_name_return
                Dim idaccount_register As String = fSelectAccountRegister.idaccount_register_return

                Dim drow As DataRow
                drow = myDataSetTranDet.Tables(0).NewRow
                drow = myDataSetTranDet.Tables(0).NewRow
                drow.Item("idtran") = IDTran
                drow.Item("doc_num_ar") = fSelectAccountRegister.doc_num_return
                drow.Item("idgl4") = fSelectAccountRegister.Idgl4_return
                drow.Item("idclient") = fSelectAccountRegister.idclient_return
                drow.Item("client_code") = fSelectAccountRegister.client_code_return
                drow.Item("account_name") = fSelectAccountRegister.client_name_return
                drow.Item("gl4_code") = fSelectAccountRegister.gl4_code_return
                drow.Item("gl4_name") = fSelectAccountRegister.gl4_name_return
                drow.Item("debit") = 0
                drow.Item("credit") = 0
                drow.Item("doc_num_loan") = Nothing
                drow.Item("idcheck") = DBNull.Value
                myDataSetTranDet.Tables(0).Rows.Add(drow)

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myBindingSourceTranDet.MoveLast()

                ' The new row is located by moving to the last position, which relies on it
                ' sorting last in the binding source.
                Dim newrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                Dim lastid As String = GetLastID()
                myBindingSourceTranDet.MoveLast()
                ' TrandetAccountAdd is skipped when GetLastID yields 0.
                If lastid <> 0 Then
                    TrandetAccountAdd(lastid, idaccount_register)
                End If
                newrow.Item("idtrandet") = lastid
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                RefreshTotals()
                ' The current cell moves to the credit column of the last grid row, so the amount
                ' can be typed straight away.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.Rows.Count - 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
