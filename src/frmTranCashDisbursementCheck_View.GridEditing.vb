' Lets the user edit a cash disbursement check document in two grids: one for entry lines (debit
' and credit rows through myBindingSourceTranDet) and one for checks (myBindingSourceCheck), plus
' picker, add and delete actions. Changing the document number reloads the header and then, by the
' header's idtran, its lines, checks and explanation. Grid events send keystrokes and
' double-clicks to the picker routines, keep debit and credit exclusive on a line, and keep check
' amounts linked to a line in step through UpdateChecksSearch. The delete actions and
' CheckforChanges do nothing when the document is posted or the user has neither admin status nor
' add rights. Most actions end with RefreshTotals, which redraws the debit, credit, difference and
' check totals.
Imports PririBex.Module1
Imports PririBex.Module2
Imports PririBex.ModuleDatagridview


Partial Public Class frmTranCashDisbursementCheck_View
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each change to the document number text reloads the whole form. FillData_Tran fills the
    ''' header set first. Only when it returns a row is that row's idtran, read at the header
    ''' binding position, used to fill the lines, checks and explanation.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            lblStatus.Text = "Loading. Please wait..."
            ' DoEvents lets the status text and wait cursor paint before the blocking loads start;
            ' the Finally block restores both even when a load throws.
            Cursor = Cursors.WaitCursor : Application.DoEvents()

            FillData_Tran()
            ' IDTran is reset before the lookup, so a missing header leaves 0 rather than the
            ' previous document's id.
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Check(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' With no header row, the three child tables are cleared so rows from the previous
                ' document do not stay on screen.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetCheck.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If
            ' Totals and read-only state are recomputed for whatever was loaded, including the
            ' cleared case.
            RefreshTotals()
            UpdateReadOnlyStatus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready."
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(sender As System.Object, e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    ''' <summary>
    ''' Keeps debit and credit mutually exclusive on a line. A non-zero debit zeroes the credit and
    ''' the other way round, so a line holding 500 debit that is given 200 credit ends as 0 debit
    ''' and 200 credit. The row is taken at the line binding position, which is expected to match
    ''' the grid's current row.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If Not .Item("debit") = 0 Then
                            .Item("credit") = 0
                        End If
                    Case "credit"
                        If Not .Item("credit") = 0 Then
                            .Item("debit") = 0
                        End If
                End Select

                ' A line linked to a check (idcheck set) has that check recomputed through
                ' UpdateChecksSearch; an unlinked line only needs the totals redrawn.
                If Not IsDBNull(.Item("idcheck")) Then
                    Dim idcheck As String
                    idcheck = Nothing
                    idcheck = .Item("idcheck")
                    If Not idcheck Is Nothing Then
                        Dim credit As Double = .Item("credit")
                        ' A positive credit keeps the link and recomputes the check. A credit
                        ' edited to zero or below still triggers the recompute, after which
                        ' idcheck and check_in are cleared so the line stops feeding that check.
                        If credit > 0 Then
                            UpdateChecksSearch(idcheck)
                        Else
                            UpdateChecksSearch(idcheck)
                            .Item("idcheck") = DBNull.Value
                            .Item("check_in") = DBNull.Value
                        End If
                    End If
                Else
                    RefreshTotals()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while a cell is actually in edit mode. For debit and credit it refuses an empty
    ''' value, and refuses any value on a line without a positive idtrandet; e.Cancel keeps the cell
    ''' in edit mode. The two tests run independently, so an empty value on such a line shows both
    ''' messages.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(sender As System.Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim cell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            If cell.IsInEditMode = True Then
                Dim idtrandet As Integer = 0
                ' idtrandet stays 0 when the column is DBNull, which makes the line count as
                ' having no account or loan yet.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                End If
                Dim FormattedValue As String = Trim(cell.EditedFormattedValue)

                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If FormattedValue = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                    Case "credit"
                        If FormattedValue = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                        'Account No. nul!
                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on which cell of the current row is selected. GL code and GL name share UpdateGL,
    ''' and client code and account name share UpdateClient. An empty line table does nothing.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(sender As Object, e As EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        With dgvTranDet.CurrentRow
            If .Cells("doc_num_ar").Selected = True Then
                UpdateAccountReference()
            ElseIf .Cells("doc_num_loan").Selected = True Then
                UpdateLoanPreviousBalance()
            ElseIf .Cells("gl4_code").Selected = True Then
                UpdateGL()
            ElseIf .Cells("gl4_name").Selected = True Then
                UpdateGL()
            ElseIf .Cells("check_in").Selected = True Then
                UpdateChecks()
            ElseIf .Cells("client_code").Selected = True Then
                UpdateClient()
            ElseIf .Cells("account_name").Selected = True Then
                UpdateClient()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control across cells. The decimal-only KeyPress handler
    ''' is therefore removed first and re-added only for debit or credit cells. Without the removal
    ''' the handler would stack up on each edit; without the condition, text columns would also
    ''' reject non-numeric keys.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb = DirectCast(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter mirrors the double-click dispatch and is suppressed so the grid does not also move
    ''' down a row. Keypad plus adds a line, F10 to F12 open the loan, account and GL pickers, and
    ''' Tab jumps to the check grid instead of moving between cells.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                With dgvTranDet.CurrentRow
                    If .Cells("doc_num_ar").Selected = True Then
                        UpdateAccountReference()
                    ElseIf .Cells("doc_num_loan").Selected = True Then
                        UpdateLoanPreviousBalance()
                    ElseIf .Cells("gl4_code").Selected = True Then
                        UpdateGL()
                    ElseIf .Cells("gl4_name").Selected = True Then
                        UpdateGL()
                    ElseIf .Cells("check_in").Selected = True Then
                        UpdateChecks()
                    ElseIf .Cells("client_code").Selected = True Then
                        UpdateClient()
                    ElseIf .Cells("account_name").Selected = True Then
                        UpdateClient()
                    End If
                End With
                e.SuppressKeyPress = True
            Case Keys.Add
                AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down 'See if last row
                ' RecordCount is the last index: with 3 lines it is 2, so Down adds a line only at
                ' binding position 2. The key is not suppressed, so the grid's own Down handling
                ' still runs after AddTrandetItem.
                Dim RecordCount = myDataSetTranDet.Tables(0).Rows.Count - 1
                If RecordCount = myBindingSourceTranDet.Position Then
                    AddTrandetItem()
                End If
            Case Keys.Up
                If dgvTranDet.RowCount > 0 Then
                    Dim RecordCount = myDataSetTranDet.Tables(0).Rows.Count - 1
                    If RecordCount = myBindingSourceTranDet.Position Then
                        'Kapag walang laman yung new row. tanggalin papalit
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                            ' Only a trailing line that never received an idtrandet is removed, so
                            ' Up backs out of a blank line without touching saved ones. The key is
                            ' suppressed and the grid repainted so the removal shows at once.
                            myBindingSourceTranDet.RemoveCurrent()

                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                    End If
                End If
            Case Keys.F10
                UpdateLoanPreviousBalance()
            Case Keys.F11
                UpdateAccountReference()
            Case Keys.F12
                UpdateGL()
            Case Keys.Tab
                dgvCheck.Focus()
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Offers to save before the document is left. All four binding sources are ended first, so a
    ''' value still held in an open row edit is committed into the data sets before HasChanges is
    ''' asked.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            ' The rights test passes when either gbAdminStatus or AddRight is True.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()
            If myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Or myDataSetCheck.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current line and writes that deletion to the database at once, without waiting
    ''' for Save.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            ' Same gate as the other delete actions: admin status or add rights are needed, and
            ' the document must not be posted.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            ' DefaultButton2 makes No the default, so a stray Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", _
            MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then

                Dim idcheck As String = Nothing
                ' The linked check id is read before RemoveCurrent, since afterwards the binding
                ' position refers to a different row or none.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                ' Select with DataViewRowState.Deleted hands the adapter only deleted rows, so
                ' other lines' unsaved edits and additions stay pending for Save.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0).Select(Nothing, Nothing, DataViewRowState.Deleted))

                ' After the line is gone, its check's amount is recomputed.
                If Not idcheck Is Nothing Then
                    UpdateChecksSearch(idcheck)
                    ' Commits the recomputed amount held in the check binding source into its row,
                    ' so the adapter sees it as a change.
                    myBindingSourceCheck.EndEdit()
                    ' Only the check recomputed for the deleted line is written: another check's amount may
                    ' hold an unsaved line edit, which waits for Save.
                    If myBindingSourceCheck.Find("idcheck_in", idcheck) >= 0 Then myAdapterCheck.Update(New DataRow() {myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)})
                End If

                ' Redraws totals after both the line removal and the check recompute.
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the whole document header, writes it immediately, then releases its document number.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub

            'Purpose is to delete current tran. and update dataset. updating dataset (capable pala pag sinusulat yung sa ID)
            If MsgBox("Do you want to DELETE this DOCUMENT?", _
                                MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then

                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                ' Unlike the line delete, the whole header table goes to the adapter, so any other
                ' pending header change is written as well.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' The number is captured before the used-numbers row is removed and RefreshData
                ' runs, so DocumentUnUsed still gets the deleted document's number if those steps
                ' change the text box.
                Dim docno As String = TextBoxDocNumID.Text
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                ' RefreshData runs only while used-number rows remain after the removal; removing
                ' the last one does not reload the form.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If
                DocumentUnUsed(docno)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' Resets the status label's colour as well as its text.
            lblStatus.ForeColor = Drawing.Color.DimGray : lblStatus.Text = "Ready."
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current check and writes the whole check table at once.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", _
            MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                ' The check number is returned to unused status before RemoveCurrent, because
                ' idcheck_num can be read only while the row is still current.
                ReSet_CheckUsed(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_num").ToString)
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

    ''' <summary>
    ''' Any finished check edit redraws totals, so the check total follows amount changes.
    ''' </summary>
    Private Sub dgvCheck_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCheck.CellEndEdit
        RefreshTotals()
    End Sub

    ''' <summary>
    ''' check_amount must parse as a number above zero. An unparsable value leaves amount at 0, so
    ''' it is refused just like 0 or -5. check_date only has to be non-empty.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(sender As System.Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating
        Try
            Dim cell = dgvCheck(e.ColumnIndex, e.RowIndex)
            If cell.IsInEditMode = True Then
                Dim Ctrl As Control = dgvCheck.EditingControl
                Dim FormattedValue As String = Trim(cell.EditedFormattedValue)

                Select Case dgvCheck.Columns(e.ColumnIndex).Name
                    Case "check_amount"
                        Dim amount As Double = 0
                        Double.TryParse(FormattedValue, amount)
                        If Not amount > 0 Then
                            MsgBox("Must have an amount.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        Else
                            RefreshTotals()
                        End If
                    Case "check_date"
                        If FormattedValue = "" Then
                            MsgBox("Empty check date not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                End Select

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the line grid, each column test is a separate If. When several cells of the row are
    ''' selected, each matching picker opens in turn: bank, then check number, then payee.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(sender As Object, e As EventArgs) Handles dgvCheck.DoubleClick
        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

        If dgvCheck.CurrentRow.Cells("bankname").Selected = True Then
            SelectBank_Our()
        End If

        If dgvCheck.CurrentRow.Cells("check_number").Selected = True Then
            SelectCheckNumber()
        End If

        If dgvCheck.CurrentRow.Cells("payee").Selected = True Then
            SelectPayee()
        End If
    End Sub

    ''' <summary>
    ''' Same handler reset as the line grid, with only check_amount limited to decimal keys.
    ''' </summary>
    Private Sub dgvCheck_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCheck.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvCheck
                Dim tb = DirectCast(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    Private Sub dgvCheck_GotFocus(sender As Object, e As EventArgs) Handles dgvCheck.GotFocus

    End Sub

    ''' <summary>
    ''' Keys mirror the line grid. Enter runs the pickers for the selected cells, keypad plus adds a
    ''' check, Down on the last check appends one, and Tab returns focus to the line grid.
    ''' </summary>
    Private Sub dgvCheck_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvCheck.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If dgvCheck.CurrentRow.Cells("bankname").Selected = True Then
                    SelectBank_Our()
                End If

                If dgvCheck.CurrentRow.Cells("check_number").Selected = True Then
                    SelectCheckNumber()
                End If

                If dgvCheck.CurrentRow.Cells("payee").Selected = True Then
                    SelectPayee()
                End If
                e.SuppressKeyPress = True
            Case Keys.Add
                AddCheckItem()
                e.SuppressKeyPress = True
            Case Keys.Down
                Dim RecordCount = myDataSetCheck.Tables(0).Rows.Count - 1
                If RecordCount = myBindingSourceCheck.Position Then
                    AddCheckItem()
                End If
            Case Keys.Up
                If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                    Dim RecordCount = myDataSetCheck.Tables(0).Rows.Count - 1
                    If RecordCount = myBindingSourceCheck.Position Then
                        'Kapag walang laman yung new row. tanggalin papalit
                        If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_out")) Then
                            ' In this code idcheck_out is filled by SelectCheckNumber, so DBNull
                            ' marks a trailing check that never got a number. Totals are redrawn
                            ' because the removed row may carry an amount.
                            myBindingSourceCheck.RemoveCurrent()
                            e.SuppressKeyPress = True
                            RefreshTotals()
                        End If
                    End If
                End If
            Case Keys.Tab
                dgvTranDet.Focus() : e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub ToolStripButtonBankCheck_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonBankCheck.Click
        SelectBank_Our()
    End Sub

    ''' <summary>
    ''' Opens the bank picker for the current check and, on OK, copies the chosen bank id, name and
    ''' GL account into the row, so the GL id always travels with the bank. Posted documents and an
    ''' empty check table are left alone.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

            'bank_our
            If fSelectBank.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position).Item("idbank_our") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position).Item("bankname") = fSelectBank.bankname_return
                    .Rows(myBindingSourceCheck.Position).Item("idgl4") = fSelectBank.Idgl4_return
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the current check's number. The row's idbank_our is passed to the picker before it
    ''' opens, so the bank has to be set on the row beforehand.
    ''' </summary>
    Private Sub SelectCheckNumber()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub

            'Get bank our first
            fSelectCheckNumber.idbank_our_pass = myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idbank_our")
            If fSelectCheckNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    'putting back previous idcheck_num in Unused status in ExcessCheck table.
                    If Not IsDBNull(.Rows(myBindingSourceCheck.Position).Item("idcheck_num")) Then
                        Dim idcheck_num_previous As String = .Rows(myBindingSourceCheck.Position).Item("idcheck_num")
                        ReSet_CheckUsed(idcheck_num_previous)
                    End If

                    ' The previous number was released just above, so swapping numbers does not
                    ' leave the old one marked used.
                    .Rows(myBindingSourceCheck.Position).Item("idcheck_num") = fSelectCheckNumber.idcheck_num_return
                    .Rows(myBindingSourceCheck.Position).Item("check_number") = fSelectCheckNumber.check_num_return
                    ' The check table is written right after the number is set and before
                    ' idcheck_out is assigned, so a newly assigned idcheck_out remains a pending
                    ' change.
                    myBindingSourceCheck.EndEdit() : myAdapterCheck.Update(myDataSetCheck.Tables(0))
                    ' idcheck_out is assigned only while empty, so picking another number later
                    ' keeps the same key.
                    If IsDBNull(.Rows(myBindingSourceCheck.Position).Item("idcheck_out")) Then
                        .Rows(myBindingSourceCheck.Position).Item("idcheck_out") = GetLastID() 'Generate Primary Key to check_out PERMANENTLY
                    End If

                    'Set idcheck_num to Used in ExcessCheck table
                    Set_CheckUsed(fSelectCheckNumber.idcheck_num_return)
                    ' Totals are redrawn once the new number is marked used.
                    RefreshTotals()
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonLoan_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    Private Sub ToolStripButtonAccount_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    Private Sub ToolStripButtonGL_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonGL.Click
        UpdateGL()
    End Sub

    ''' <summary>
    ''' On leaving the check grid, a check row with no idcheck_out (no number ever picked) is
    ''' discarded. Find returns only the first match, so a second such row stays until the next
    ''' leave.
    ''' </summary>
    Private Sub dgvCheck_Leave(sender As Object, e As EventArgs) Handles dgvCheck.Leave
        Dim idx As Integer = myBindingSourceCheck.Find("idcheck_out", DBNull.Value)
        If idx >= 0 Then
            myBindingSourceCheck.Position = idx
            myBindingSourceCheck.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Resets all four totals to 0.00 first, so an empty table shows zero rather than stale
    ''' figures. Debit and credit are each summed with DataTable.Compute and rounded to 2 places.
    ''' The difference is debit minus credit: 1,250.50 against 1,000.00 shows 250.50, and a negative
    ''' result appears in parentheses because of the second TriState.True.
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxDifference.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        ToolStripTextBoxTotalChecks.Text = FormatNumber(0, 2, TriState.True, TriState.True)

        Dim totalcredit As Double
        Dim totaldebit As Double
        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            ' The Rows.Count guard matters because Compute over no rows returns DBNull, which
            ' cannot convert to Double.
            totaldebit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(debit)", ""), 2)
            totalcredit = Math.Round(myDataSetTranDet.Tables(0).Compute("sum(credit)", ""), 2)
            TextBoxTotalDebit.Text = FormatNumber(totaldebit, 2, TriState.True, TriState.True)
            TextBoxTotalCredit.Text = FormatNumber(totalcredit, 2, TriState.True, TriState.True)
            TextBoxDifference.Text = FormatNumber(totaldebit - totalcredit, 2, TriState.True, TriState.True)
        End If

        Dim totalchecks As Double
        If myDataSetCheck.Tables(0).Rows.Count > 0 Then
            ' Check amounts are summed without rounding; only the displayed text is cut to 2
            ' places.
            totalchecks = myDataSetCheck.Tables(0).Compute("sum(check_amount)", "")
            ToolStripTextBoxTotalChecks.Text = FormatNumber(totalchecks, 2, TriState.True, TriState.True)
        End If
    End Sub

End Class
