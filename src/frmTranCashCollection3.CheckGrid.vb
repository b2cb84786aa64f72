' Runs the toolbar buttons, grid events and totals for the check grid and the transaction-detail
' grid of a cash collection document. Check rows in myDataSetCheck are linked to detail lines in
' myDataSetTranDet when a line's idcheck equals a check's idcheck_in. Choosing a bank and then a
' branch saves the check, gets its id, links the open credit lines to it and stores their sum as
' check_amount. Deleting a check unlinks its lines before the check row goes. Most actions stop
' early for a non-admin user without AddRight, for a posted document, or when the relevant table
' is empty, and most of them end by calling RefreshTotals.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the whole document: removes the current transaction row, writes the delete to the
    ''' database, drops the matching document-number-used entry, and releases the number through
    ''' DocumentUnUsed.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this DOCUMENT?", CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                lblStatus.ForeColor = Color.Green
                lblStatus.Text = "Deleting record. Please wait..."
                Application.DoEvents()

                Dim doc_num As String
                ' Read before the row is removed, so DocumentUnUsed receives the number of the
                ' deleted document whatever the form shows afterwards.
                doc_num = TextBoxDocNumID.Text

                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                ' Update sends the delete to the database; if it throws, the Catch shows the error
                ' and the document number is not released.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                ' RefreshData runs only when the document-number table still reports rows at this
                ' check.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If

                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If

                ' Called only after the database delete has succeeded, so a number is never
                ' released for a document that still exists.
                DocumentUnUsed(doc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Finally also runs when an Exit Sub inside the Try leaves early, so the status label
            ' is reset on every path out.
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current check and unlinks the detail lines that point at it, saving the lines
    ''' first and then the check.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetCheck.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            Dim idcheck_in As String

            If MsgBox("Do you want to DELETE this item?", CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                ' Rows(Position) treats the binding position as the table row index, which holds
                ' only while the binding source is neither sorted nor filtered.
                idcheck_in = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)("idcheck_in")

                ' Matching is by text, so the id is compared with the string form of each line's
                ' idcheck; every matching line loses both its check type and its link.
                For Each rowTranDet As DataRow In myDataSetTranDet.Tables(0).Rows
                    If rowTranDet("idcheck").ToString = idcheck_in Then
                        rowTranDet("check_in") = DBNull.Value
                        rowTranDet("idcheck") = DBNull.Value
                    End If
                Next

                myBindingSourceTranDet.EndEdit()
                ' The unlinked lines are saved before the check is deleted, so no saved line is
                ' left pointing at a removed check.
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

    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonAddCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddCheck.Click
        AddCheckItem()
    End Sub

    ''' <summary>
    ''' Checks only a cell that is being edited. A check number or check date that is empty after
    ''' trimming cancels validation, which keeps the user in the cell until a value is entered.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating
        Try
            Dim column_name As String
            Dim dgvCell As DataGridViewCell
            Dim cellValue As String
            Dim cntrlTextValue As Control

            dgvCell = dgvCheck.Item(e.ColumnIndex, e.RowIndex)

            If dgvCell.IsInEditMode Then
                cntrlTextValue = dgvCheck.EditingControl
                cellValue = Trim(dgvCell.EditedFormattedValue)

                column_name = dgvCheck.Columns(e.ColumnIndex).Name

                Select Case column_name
                    Case "check_number"
                        If cellValue = "" Then
                            MsgBox("Empty check number not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If

                    Case "check_date"
                        If cellValue = "" Then
                            MsgBox("Empty check date not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the bank column opens the bank picker. A double-click on the branch column
    ''' opens the branch picker, but only once the row has an idbank, because branches are listed
    ''' per bank.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.DoubleClick
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If

        If dgvCheck.CurrentRow.Cells("bankname").Selected Then
            ToolStripButtonBankCheck.PerformClick()
        End If

        If dgvCheck.CurrentRow.Cells("branch").Selected Then
            If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)("idbank")) = False Then
                ToolStripButtonBankBranchCheck.PerformClick()
            Else
                MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Me.Text)
            End If
        End If


    End Sub

    Private Sub dgvCheck_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.GotFocus
        ColumnHeaderColor_GotFocus(dgvCheck)
    End Sub

    ''' <summary>
    ''' Enter opens the picker for the bank or branch cell and suppresses the key so the grid does
    ''' not move to the next row.
    ''' </summary>
    Private Sub dgvCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCheck.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If dgvCheck.CurrentRow Is Nothing Then Exit Sub
                If dgvCheck.CurrentRow.Cells("bankname").Selected Then
                    ToolStripButtonBankCheck.PerformClick()
                ElseIf dgvCheck.CurrentRow.Cells("branch").Selected Then
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)("idbank")) = False Then
                        ToolStripButtonBankBranchCheck.PerformClick()
                    Else
                        MsgBox("Please fill-up bank first.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
                e.SuppressKeyPress = True

            Case Keys.Down
                ' Down on the last row adds a new check row. For example, with Count 3 and
                ' Position 2, the condition 3 = 2 + 1 is true.
                If myBindingSourceCheck.Count = myBindingSourceCheck.Position + 1 Then
                    AddCheckItem()
                End If

            Case Keys.Up
                If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
                    Exit Sub
                End If
                Dim TempPosition As Integer
                TempPosition = myDataSetCheck.Tables(0).Rows.Count - 1
                ' Up on the last row drops that row only if it has no idcheck_in, meaning it was
                ' never saved and holds no link to any detail line.
                If TempPosition = myBindingSourceCheck.Position Then
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)("idcheck_in")) = True Then
                        myBindingSourceCheck.RemoveCurrent()
                        e.SuppressKeyPress = True
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Writes the chosen bank into the current check row and clears the branch, because a branch
    ''' from the earlier bank no longer applies. It then selects the branch cell and sends a Right
    ''' key.
    ''' </summary>
    Private Sub ToolStripButtonBankCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBankCheck.Click
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If fSelectBank.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position)("idbank") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position)("bankname") = fSelectBank.bankname_return
                End With

                With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                    .Item("idbank_branch") = DBNull.Value
                    .Item("branch") = DBNull.Value
                End With

                dgvCheck.CurrentRow.Cells("branch").Selected = True
                SendKeys.Send("{RIGHT}")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the branch and check type, saves the check, and links every unassigned credit line to
    ''' it, summing those credits into check_amount before saving the check again.
    ''' </summary>
    Private Sub ToolStripButtonBankBranchCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBankBranchCheck.Click
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If IsDBNull(dgvCheck.CurrentRow.Cells("idbank").Value) = True Then
                Exit Sub
            End If

            ' The bank id is handed to the picker before it opens, so the branch choice depends on
            ' the bank already set.
            fSelectBankBranch.idbank_pass = dgvCheck.CurrentRow.Cells("idbank").Value
            If fSelectBankBranch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With dgvCheck.CurrentRow
                    .Cells("idbank_branch").Value = fSelectBankBranch.idbank_branch_return
                    .Cells("branch").Value = fSelectBankBranch.branch_return
                    .Cells("check_type").Value = fSelectBankBranch.check_type_return
                    ' The check row is saved before GetLastID is called; for a row that had no
                    ' idcheck_in, the value read afterwards becomes this check's idcheck_in and the
                    ' idcheck of the lines gathered below. A row already saved keeps its own id.
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                    Dim idcheckstring As String
                    If IsDBNull(.Cells("idcheck_in").Value) = True Then
                        idcheckstring = GetLastID()
                    Else
                        idcheckstring = .Cells("idcheck_in").Value.ToString
                    End If
                    Dim check_amount As Double

                    ' A zero id leaves idcheck_in as it was on the check row, and the loop below
                    ' then gathers no lines.
                    If CDbl(idcheckstring) <> 0 Then
                        .Cells("idcheck_in").Value = idcheckstring
                    End If

                    check_amount = 0
                    ' Claims each detail line that has no idcheck and a positive credit. Lines
                    ' already carrying an idcheck, including lines linked to this same check
                    ' earlier, are skipped and do not count toward the amount.
                    For Each dgvrow As DataGridViewRow In dgvTranDet.Rows
                        ' A DBNull credit cannot convert to Double and raises an exception, which
                        ' the Catch reports, leaving the check row saved only from the first
                        ' Update.
                        Dim creditvalue As Double = dgvrow.Cells("credit").Value
                        If IsDBNull(dgvrow.Cells("idcheck").Value) = True AndAlso creditvalue > 0 AndAlso CDbl(idcheckstring) <> 0 Then
                            dgvrow.Cells("check_in").Value = fSelectBankBranch.check_type_return
                            dgvrow.Cells("idcheck").Value = idcheckstring
                            check_amount = check_amount + dgvrow.Cells("credit").Value
                        End If
                    Next

                    ' For example, credits of 1500.255 and 200 sum to 1700.255, which is stored as
                    ' 1700.26 with the default banker's rounding, or 1700.25 if binary
                    ' representation falls just below the midpoint.
                    check_amount = Math.Round(check_amount, 2)
                    .Cells("check_amount").Value = check_amount
                End With

                ' This second save writes the new idcheck_in, branch fields and check_amount to
                ' the check row.
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))

                RefreshTotals()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanReference()
    End Sub

    Private Sub ToolStripButtonAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub


    ''' <summary>
    ''' Leaving the grid discards the first detail row that has no idtrandet, meaning a blank row
    ''' that was never saved. Find returns only the first match, so one such row is removed per
    ''' Leave.
    ''' </summary>
    Private Sub dgvTranDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.Leave
        Dim myIndex As Integer

        myIndex = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If myIndex >= 0 Then
            myBindingSourceTranDet.Position = myIndex
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the grid discards the first check row that has no idcheck_in, meaning a row that was
    ''' never saved; one row is removed per Leave.
    ''' </summary>
    Private Sub dgvCheck_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.Leave
        Dim myIndex As Integer

        myIndex = myBindingSourceCheck.Find("idcheck_in", DBNull.Value)
        If myIndex >= 0 Then
            myBindingSourceCheck.Position = myIndex
            myBindingSourceCheck.RemoveCurrent()
        End If
    End Sub


    ''' <summary>
    ''' Fills the total boxes from both tables. The last detail row's debit is the document amount,
    ''' and cash is the credit total less the other debits less all checks.
    ''' </summary>
    Private Sub RefreshTotals()
        Dim total_credit As Double
        Dim total_debit As Double
        Dim total_check As Double
        Dim total_double_debit As Double
        Dim total_double_credit As Double
        Dim total_double_check As Double
        Dim index As Integer

        ' The boxes are first reset to 0.00 so that an empty table shows zero rather than a stale
        ' total.
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCheck.Text = FormatNumber(0, 2, TriState.True, TriState.True, TriState.UseDefault)
        total_check = 0
        total_credit = 0
        total_debit = 0
        total_double_check = 0
        total_double_credit = 0
        total_double_debit = 0

        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            total_double_check = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
        End If

        With myDataSetTranDet.Tables(0)
            If .Rows.Count > 0 Then
                total_double_debit = .Compute("sum(debit)", "")
                total_double_credit = .Compute("sum(credit)", "")
                TextBoxTotalDebit.Text = FormatNumber(total_double_debit, 2, TriState.True, TriState.True, TriState.UseDefault)
                TextBoxTotalCredit.Text = FormatNumber(total_double_credit, 2, TriState.True, TriState.True, TriState.UseDefault)
                ' The last row in table order is taken as the debit line whose amount is the
                ' document total.
                index = .Rows.Count - 1
                total_debit = .Rows(index)("debit")
            End If
        End With

        ' For example, debits 0, 0 and 5000 (last), credits 3000 and 2000, and checks 1500 give
        ' cash of 5000 - (5000 - 5000) - 1500 = 3500.
        TextBoxTotalCash.Text = FormatNumber((total_double_credit - (total_double_debit - total_debit)) - total_double_check, 2, TriState.True, TriState.True, TriState.UseDefault)

        TextBoxTotalAmount.Text = FormatNumber(total_debit, 2, TriState.True, TriState.True, TriState.UseDefault)
        TextBoxTotalCheck.Text = FormatNumber(total_double_check, 2, TriState.True, TriState.True, TriState.UseDefault)
    End Sub

    ''' <summary>
    ''' Sets the current detail line's check_in to the current check's type, after confirming that a
    ''' check type exists, that the line has a client and a positive credit, and that the line's
    ''' client matches the check's client.
    ''' </summary>
    Private Sub UpdateChecks()
        If gbAdminStatus = False Then
            If AddRight = False Then
                Exit Sub
            End If
        End If

        If IDTran = 0 Then
            Exit Sub
        End If
        If CheckBoxPosted.Checked = True Then
            Exit Sub
        End If

        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then
            MsgBox("No checks found. Please select a check first.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            MsgBox("No items found.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' Only the current detail line is tested; a line whose credit is zero or negative cannot
        ' take a check.
        If Not (myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0) Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim idclient_check As String
        Dim real_account_name As String
        Dim check_credit_double As Double
        Dim idcheck_in As String
        Dim idcheck_type As String
        Dim doc_num_check As String
        Dim check_number As String
        idclient_check = Nothing
        real_account_name = Nothing
        check_credit_double = 0
        idcheck_in = Nothing
        idcheck_type = Nothing
        doc_num_check = Nothing
        check_number = Nothing

        With dgvCheck.CurrentRow
            If IsDBNull(.Cells("check_type").Value) = True Then
                MsgBox("Please fill-up the Bank-Branch.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            idcheck_type = .Cells("check_type").Value

            If IsDBNull(.Cells("idclient").Value) = False Then
                idclient_check = .Cells("idclient").Value
            End If


            If IsDBNull(.Cells("idcheck_in").Value) = False Then
                idcheck_in = .Cells("idcheck_in").Value
            End If
        End With

        With dgvTranDet.CurrentRow
            If IsDBNull(.Cells("idclient").Value) = True Then
                MsgBox("No client found.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' In VB, a String compared with Nothing is also equal when it is empty, so an empty
            ' idclient on the check counts as unset. The client is then taken from the detail line
            ' instead of being compared.
            If idclient_check = Nothing Then
                idclient_check = .Cells("idclient").Value
            ElseIf Not (idclient_check = .Cells("idclient").Value) Then
                MsgBox("Client is not the same.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            real_account_name = .Cells("account_name").Value

            .Cells("check_in").Value = idcheck_type
        End With

        RefreshTotals()

    End Sub

    ''' <summary>
    ''' Recomputes one check's check_amount as the sum of credits on the detail lines linked to it,
    ''' then refreshes the totals, which runs even when the check is not found.
    ''' </summary>
    Private Sub UpdateChecksSearch(ByVal idcheck_in As String)
        Dim myIndex As Integer
        Dim check_amount As Double
        Dim check_rowcount As Boolean

        If idcheck_in = Nothing Then
            Exit Sub
        End If
        check_rowcount = myDataSetCheck.Tables(0).Rows.Count > 0

        myIndex = myBindingSourceCheck.Find("idcheck_in", idcheck_in)

        If myIndex >= 0 Then
            myBindingSourceCheck.Position = myIndex

            With myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)
                If Not (idcheck_in = Nothing) Then
                    check_amount = 0

                    ' The filter is built as text, so idcheck_in must be numeric. Compute returns
                    ' DBNull when no line matches, which leaves the amount at 0; for example,
                    ' linked credits of 1000 and 250.5 give 1250.5.
                    If Not (IsDBNull(myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in.ToString))) Then
                        check_amount = myDataSetTranDet.Tables(0).Compute("sum(credit)", "idcheck=" & idcheck_in)
                    End If
                    .Item("check_amount") = check_amount
                End If
            End With

        End If

        RefreshTotals()
    End Sub

    ''' <summary>
    ''' Replaces the current blank detail line with a line built from the chosen account-register
    ''' entry. The new line is saved, given its database id, registered through TrandetAccountAdd
    ''' and saved again, and the cursor is then moved to its credit cell.
    ''' </summary>
    Private Sub UpdateAccountReference()
        Dim myData As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommandTranDet As New MySqlCommand
        Dim rowTranDet As DataRow

        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If IDTran = 0 Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If dgvTranDet.Rows.Count <= 0 Then
                Exit Sub
            End If

            ' Comparison binds tighter than Not, so this reads Not (IsDBNull(...) = True) and
            ' exits when the line already has a check. The three tests that follow do the same for
            ' an AR document, a loan document and a GL code.
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("idcheck").Value) = True Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = True Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = True Then
                Exit Sub
            End If

            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("gl4_code").Value) = True Then
                Exit Sub
            End If

            If fSelectAccountRegister.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The current line is removed only after the user confirms a choice; cancelling
                ' the picker leaves it untouched.
                myBindingSourceTranDet.RemoveCurrent()

                Dim idtrandet As String
                Dim Infogl4 As New GL_INFO
                Dim idclient As String
                Dim idaccount_register As String

                idclient = fSelectAccountRegister.idclient_return
                ' Client_INFO is filled with the chosen client as well as the new row.
                Client_INFO.idclient = idclient
                Client_INFO.client_code = fSelectAccountRegister.client_code_return
                Client_INFO.client_name = fSelectAccountRegister.client_name_return
                idaccount_register = fSelectAccountRegister.idaccount_register_return

                rowTranDet = myDataSetTranDet.Tables(0).NewRow
                rowTranDet = myDataSetTranDet.Tables(0).NewRow

                rowTranDet("idtran") = IDTran
                rowTranDet("doc_num_ar") = fSelectAccountRegister.doc_num_return
                rowTranDet("idgl4") = fSelectAccountRegister.Idgl4_return
                rowTranDet("idclient") = fSelectAccountRegister.idclient_return
                rowTranDet("client_code") = fSelectAccountRegister.client_code_return
                rowTranDet("account_name") = fSelectAccountRegister.client_name_return
                rowTranDet("gl4_code") = fSelectAccountRegister.gl4_code_return
                rowTranDet("gl4_name") = fSelectAccountRegister.gl4_name_return
                ' Debit and credit start at zero, so the new line adds nothing to the totals until
                ' a credit is typed.
                rowTranDet("debit") = 0
                rowTranDet("credit") = 0
                rowTranDet("doc_num_loan") = Nothing
                rowTranDet("idcheck") = DBNull.Value
                myDataSetTranDet.Tables(0).Rows.Add(rowTranDet)
                myBindingSourceTranDet.EndEdit()
                ' The new row has to be saved first so that GetLastID can return the id the
                ' database assigned to it.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' MoveLast relies on the newly added row being last in the binding order, so that
                ' Rows(Position) is the new row.
                myBindingSourceTranDet.MoveLast()

                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    idtrandet = GetLastID()

                    myBindingSourceTranDet.MoveLast()

                    ' A zero id skips TrandetAccountAdd, but the zero is still written into
                    ' idtrandet and saved.
                    If CDbl(idtrandet) <> 0 Then
                        TrandetAccountAdd(idtrandet, idaccount_register)
                    End If

                    .Item("idtrandet") = idtrandet
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With

                RefreshTotals()

                ' Places the cursor in the credit cell of the last grid row, ready for the amount
                ' to be entered.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.Rows.Count - 1)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommandTranDet.Dispose()
        End Try
    End Sub

End Class
