' Edits one cash disbursement voucher: a header row, its debit and credit detail lines, the checks
' issued for it and an explanation row, each held in its own adapter, DataSet and BindingSource
' trio. A change of the document number ID first offers to save pending edits, then reloads the
' header and fills the detail, check and explanation tables for the header's idtran. Grid handlers
' keep debit and credit exclusive on a line, send Enter or double-click on lookup columns to
' selection helpers, and recompute totals. Deletes are written to the database at once, while
' other edits stay in the DataSets until SaveDocument runs.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranCashDisbursementCheck
    Inherits System.Windows.Forms.Form
    'declaration

    Dim myAdapterTran As New MySqlDataAdapter
    ''' <summary>
    ''' Header table of the voucher; the row at myBindingSourceTran's position supplies the idtran
    ''' stored in IDTran.
    ''' </summary>
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' Detail lines loaded for IDTran and edited in dgvTranDet; a line's idcheck column links it to
    ''' a check row.
    ''' </summary>
    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterTranBatch As New MySqlDataAdapter
    Dim myDataSetTranBatch As New DataSet
    Dim myBindingSourceTranBatch As New BindingSource

    Dim myAdapterTranDetBatch As New MySqlDataAdapter
    Dim myDataSetTranDetBatch As New DataSet
    Dim myBindingSourceTranDetBatch As New BindingSource

    ''' <summary>
    ''' Checks of the voucher shown in dgvCheck; rows are found by idcheck_in, and their idcheck_num
    ''' is released when a check is deleted.
    ''' </summary>
    Dim myAdapterCheck As New MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    ''' <summary>
    ''' Explanation table; btnAddExp adds a row to it only while it is empty.
    ''' </summary>
    Dim myAdapterExp As New MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource


    Dim myAdapterUsers As New MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    ''' <summary>
    ''' Used document numbers of the project, bound to BindingNavigator_Tran so the navigator steps
    ''' through them.
    ''' </summary>
    Dim myAdapterDocNumUsed As New MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource

    Dim DocType_ID As String = ""
    ''' <summary>
    ''' Key of the header on screen; 0 means no saved header, which blocks adding an explanation.
    ''' </summary>
    Dim IDTran As Integer = 0
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectClient As New frmSelectClient
    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed

    Dim fPrintingCheck As New frmPrintingCustomCheck
    Dim fPrintingCustomCV As New frmPrintingCustomCV
    Dim fPrintingCustomCV_WD As New frmPrintingCustomCV_WD
    Dim fItemExplanation As New frmItemExplanation
    Dim fPettyCashFund As New frmPettyCashFund
    Dim fBatchLoans As New frmBatchLoans
    Dim fSelectBatchLoans As New frmSelectDocumentUsed

    'AddRight access of user
    Public AddRight As Boolean = False

    ''' <summary>
    ''' Filled just before a document delete and handed to Add_Audit_Trail once the database delete
    ''' has gone through.
    ''' </summary>
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    ''' <summary>
    ''' Reloads the used document numbers for ProjectID with iddoc_type passed as NULL, binds them
    ''' to the navigator and moves to the last row returned.
    ''' </summary>
    Private Sub FillData_DocNumUsed() 'first filling of datatable

        Try
            ' Dropping the old table lets Fill build a new one, so Tables(0) below is the fresh
            ' result and not rows appended to the previous fill.
            myDataSetDocNumUsed.Tables.Clear()

            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed

            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvTranDet)
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvCheck)


    End Sub


    ''' <summary>
    ''' With no explanation row it creates one holding the idtran and a placeholder text and unlocks
    ''' the text box; with a row present it only focuses the box. The new row is not written here;
    ''' CheckforChanges and SaveDocument see it as a pending change.
    ''' </summary>
    Private Sub btnAddExp_Click(sender As Object, e As EventArgs) Handles btnAddExp.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Return
            ' The explanation row needs the header's idtran as its key, so an unsaved header
            ' (IDTran 0) is refused.
            If IDTran = 0 Then Return 'document must be saved first
            If CheckBoxPosted.Checked Then Return 'posted

            If myDataSetExp.Tables(0).Rows.Count = 0 Then

                Dim NewRow As DataRow = Nothing
                NewRow = myDataSetExp.Tables(0).NewRow
                NewRow("idtran") = IDTran
                NewRow("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(NewRow)

                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()
            Else
                TextBoxExplanation.Focus()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub
    ''' <summary>
    ''' Reloads users and the header, then the detail, check and explanation tables for the header
    ''' at the binding position. With no header row IDTran stays 0 and the child fills run with 0.
    ''' Unlike the document number change, this neither asks to save pending edits nor recomputes
    ''' totals or the read-only state.
    ''' </summary>
    Private Sub RefreshData()
        Try

            My.Forms.MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the status text and wait cursor paint before the blocking database
            ' loads start.
            System.Windows.Forms.Application.DoEvents()

            FillData_Users()
            FillData_Tran()

            ' Reset first so an empty header result leaves no key from the previous document.
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
            End If


            FillData_TranDet(IDTran)

            FillData_Check(IDTran)
            FillData_Explanation(IDTran)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            My.Forms.MDIParent1.StatusInitial.Text = "Ready"
            Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    ''' <summary>
    ''' Runs on each change of the document number ID: it offers to save the outgoing document,
    ''' reloads the header, fills or empties the three child tables, then recomputes totals and the
    ''' read-only state.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDocNumID.TextChanged

        Try

            ' Asked before any reload so the save prompt still sees the outgoing document's
            ' pending edits.
            CheckforChanges()
            My.Forms.MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()


            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then

                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString

                FillData_TranDet(IDTran)
                FillData_Check(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' With no header the child tables are emptied instead of filled, so no lines of
                ' the previous document stay on screen.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetCheck.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            RefreshTotals()
            UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            My.Forms.MDIParent1.StatusInitial.Text = "Ready"
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnRefreshData_Click(sender As Object, e As EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub


    ''' <summary>
    ''' Works on the row bound to the edited grid line. A nonzero debit zeroes credit and the
    ''' reverse, e.g. typing 500 in debit on a line with credit 200 leaves debit 500 and credit 0;
    ''' entering 0 leaves the other side untouched.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try


            ' Reads the row bound to the edited grid line, so it follows the grid's current order.
            Dim row_tranDet As DataRow = CType(dgvTranDet.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Dim is_credit As String = dgvTranDet.Columns(e.ColumnIndex).Name
            'purpose is to let only one column allowed in each row of debit and credit
            If is_credit = "debit" Then
                If Not row_tranDet("debit") = 0 Then
                    row_tranDet("credit") = 0
                End If
            ElseIf is_credit = "credit" Then
                If Not row_tranDet("credit") = 0 Then
                    row_tranDet("debit") = 0
                End If
            End If

            'update approvedreleaseamount in checkbook
            Dim temp_idcheck As String = Nothing
            ' A line linked to a check has that check recomputed through UpdateChecksSearch; when
            ' its credit is 0 or less the line is then unlinked by clearing idcheck and check_in.
            ' Lines without a check only refresh the totals here.
            If Not IsDBNull(row_tranDet("idcheck")) Then
                temp_idcheck = row_tranDet("idcheck")
                If Not temp_idcheck Is Nothing Then
                    Dim credit_amount As Double
                    credit_amount = row_tranDet("credit")
                    If credit_amount > 0 Then
                        UpdateChecksSearch(temp_idcheck)
                    Else
                        UpdateChecksSearch(temp_idcheck)
                        row_tranDet("idcheck") = DBNull.Value
                        row_tranDet("check_in") = DBNull.Value

                    End If
                End If
            Else
                RefreshTotals()
            End If
            row_tranDet = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Checks only cells being typed in: debit and credit may not be left blank, and a credit is
    ''' refused while the line's idtrandet is null or not above 0, with a prompt to choose the
    ''' account or loan first.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try


            Dim CurrentCell As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)

            ' Cells not in edit mode are skipped, so leaving a cell that was never edited raises
            ' no message.
            If CurrentCell.IsInEditMode = True Then

                Dim idtrandet As Integer = 0
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    idtrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                End If

                Dim strValue As String = Trim(CurrentCell.EditedFormattedValue)

                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If strValue = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If strValue = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If

                        If idtrandet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the selected cell of the current row: account reference, loan, GL code or
    ''' name, check, or client code or account name each open their lookup; other columns do
    ''' nothing.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(sender As Object, e As EventArgs) Handles dgvTranDet.DoubleClick

        ' With no detail rows there is no line for a lookup to fill.
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim TranDetailRow As DataGridViewRow = dgvTranDet.CurrentRow

        If TranDetailRow.Cells("doc_num_ar").Selected Then
            UpdateAccountReference()
        ElseIf TranDetailRow.Cells("doc_num_loan").Selected Then
            UpdateLoanPreviousBalance()
        ElseIf TranDetailRow.Cells("gl4_code").Selected Then
            UpdateGL()
        ElseIf TranDetailRow.Cells("gl4_name").Selected Then
            UpdateGL()
        ElseIf TranDetailRow.Cells("check_in").Selected Then
            UpdateChecks()
        ElseIf TranDetailRow.Cells("client_code").Selected Then
            UpdateClient()
        ElseIf TranDetailRow.Cells("account_name").Selected Then
            UpdateClient()
        End If

        TranDetailRow = Nothing
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editing control across columns, so the decimal-only KeyPress
    ''' handler is removed first and attached again only for debit or credit; this keeps text
    ''' columns unfiltered and stops the handler being added twice.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected Or _
                    .CurrentRow.Cells("credit").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the same lookups as double-click, Add appends a line, Down on the last row
    ''' appends one, Up on a trailing unsaved line removes it, F10 opens the loan lookup and Tab
    ''' moves focus to the check grid.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvTranDet.KeyDown


        Select Case e.KeyCode
            Case Keys.Enter

                Dim TranDetailRow As DataGridViewRow = dgvTranDet.CurrentRow

                If TranDetailRow.Cells("doc_num_ar").Selected Then
                    UpdateAccountReference()
                ElseIf TranDetailRow.Cells("doc_num_loan").Selected Then
                    UpdateLoanPreviousBalance()
                ElseIf TranDetailRow.Cells("gl4_code").Selected Then
                    UpdateGL()
                ElseIf TranDetailRow.Cells("gl4_name").Selected Then
                    UpdateGL()
                ElseIf TranDetailRow.Cells("check_in").Selected Then
                    UpdateChecks()
                ElseIf TranDetailRow.Cells("client_code").Selected Then
                    UpdateClient()
                ElseIf TranDetailRow.Cells("account_name").Selected Then
                    UpdateClient()
                End If
                TranDetailRow = Nothing
                ' Suppressing the key keeps the grid from also moving to the next row after the
                ' lookup.
                e.SuppressKeyPress = True

            Case Keys.Add
                AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down 'Down Key Pressed
                ' Only on the last row, so arrowing down past the end grows the list by one line.
                If myDataSetTranDet.Tables(0).Rows.Count - 1 = myBindingSourceTranDet.Position Then
                    AddTrandetItem()
                End If
            Case Keys.Up

                If dgvTranDet.RowCount <= 0 Then
                    Exit Sub
                End If

                ' A last line whose idtrandet is still null is discarded, undoing an empty line
                ' added by Down; lines with an idtrandet are never removed this way.
                If myDataSetTranDet.Tables(0).Rows.Count - 1 = myBindingSourceTranDet.Position Then
                    If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then

                        myBindingSourceTranDet.RemoveCurrent()
                        e.SuppressKeyPress = True
                        dgvTranDet.Refresh()


                    End If
                End If
            Case Keys.F10
                UpdateLoanPreviousBalance()
            Case Keys.Tab
                dgvCheck.Focus()
                e.SuppressKeyPress = True
        End Select
    End Sub
    ''' <summary>
    ''' Asks to save when any of the four editable DataSets holds changes; answering No leaves those
    ''' changes in place. Users without rights and posted documents get no prompt.
    ''' </summary>
    Private Sub CheckforChanges()
        Try

            If Not (gbAdminStatus Or AddRight) Then Return
            If CheckBoxPosted.Checked Then Return
            ' EndEdit commits in-progress grid edits into the rows so HasChanges counts them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Or myDataSetCheck.HasChanges = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current detail line in the database at once, then recomputes the check it was
    ''' linked to and the totals.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Return 'admin and users with add permission can edit
            If CheckBoxPosted.Checked Then Return 'posted
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Return

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then


                Dim temp_idcheck As String = Nothing
                ' idcheck is read before RemoveCurrent, since the row no longer sits at that
                ' position afterwards.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                    temp_idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                ' Passing only rows in the Deleted state makes Update issue just the delete and
                ' leaves other pending line edits for SaveDocument.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0).Select(Nothing, Nothing, DataViewRowState.Deleted))

                If Not temp_idcheck Is Nothing Then
                    ' The check is recomputed without the deleted line.
                    UpdateChecksSearch(temp_idcheck)
                    myBindingSourceCheck.EndEdit()
                    ' Only the check recomputed for the deleted line is written: another check's amount may
                    ' hold an unsaved line edit, which waits for Save.
                    If myBindingSourceCheck.Find("idcheck_in", temp_idcheck) >= 0 Then myAdapterCheck.Update(New DataRow() {myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)})
                End If
                RefreshTotals()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the whole document: the header row is written, the matching used-number row is
    ''' dropped from the navigator list, and a DELETE audit entry is added under "CV".
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            'admin and users with add permission can edit
            If Not (gbAdminStatus Or AddRight) Then Return
            If CheckBoxPosted.Checked Then Return

            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then


                ' Captured before the delete so the audit entry, e.g. "#105 / " followed by the
                ' date, describes the removed document.
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "DELETE"
                audit_str = audit_reference & " / " & audit_doc_date


                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                ' Update sends the whole header table, so any other pending header change is
                ' written along with the delete.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                'update doc_num_used
                Dim temp_DocNumID As String = TextBoxDocNumID.Text
                ' Only drops the row from the in-memory list; no adapter writes this table in this
                ' handler.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                ' RefreshData runs only while other used numbers remain in the list.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If


                Add_Audit_Trail(audit_activity, "CV", audit_str)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            My.Forms.MDIParent1.StatusInitial.Text = "Ready"
        End Try
    End Sub

    ''' <summary>
    ''' Releases the check number through ReSet_CheckUsed, deletes the current check row and writes
    ''' the whole check table, so other pending check edits are saved along with the delete.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Return 'admin and users with add permission can edit
            If CheckBoxPosted.Checked Then Return 'posted
            If myDataSetCheck.Tables(0).Rows.Count = 0 Then Return

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then
                ' idcheck_num is read from the current row, so this must come before
                ' RemoveCurrent.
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

    Private Sub ToolStripButtonAddTranDet_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonAddCheck_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddCheck.Click
        AddCheckItem()
    End Sub

    ''' <summary>
    ''' Every committed check cell, amount or not, triggers a totals recompute.
    ''' </summary>
    Private Sub dgvCheck_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCheck.CellEndEdit
        RefreshTotals()
    End Sub
    ''' <summary>
    ''' Only cells being typed in are checked. A check amount must be non-blank and above 0: the
    ''' text is converted to a number for the comparison, so "0" or "-5" is refused while "12.50"
    ''' passes and refreshes totals. A check date may not be blank.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating
        Try
            Dim CurrentCell As DataGridViewCell = dgvCheck(e.ColumnIndex, e.RowIndex)
            If CurrentCell.IsInEditMode = True Then


                Dim currentControl As Control = dgvCheck.EditingControl

                Dim strValue As String = Trim(CurrentCell.EditedFormattedValue)

                Select Case dgvCheck.Columns(e.ColumnIndex).Name
                    Case "check_amount"

                        If strValue = "" OrElse Not strValue > 0 Then
                            MsgBox("Must have an amount.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        Else
                            RefreshTotals()
                        End If

                    Case "check_date"
                        If strValue = "" Then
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
    ''' Opens the bank, check number or payee lookup for whichever of those cells is selected in the
    ''' current row.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(sender As Object, e As EventArgs) Handles dgvCheck.DoubleClick

        If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
        If dgvCheck.CurrentRow.Cells("bankname").Selected Then
            SelectBank_Our()
        End If
        If dgvCheck.CurrentRow.Cells("check_number").Selected Then
            SelectCheckNumber()
        End If
        If dgvCheck.CurrentRow.Cells("payee").Selected Then
            SelectPayee()
        End If
    End Sub
    ''' <summary>
    ''' Same shared-editor handling as the detail grid: only check_amount gets the decimal-only key
    ''' filter.
    ''' </summary>
    Private Sub dgvCheck_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvCheck.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvCheck
                Dim tb As TextBox
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("check_amount").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the detail grid: Enter runs the lookups, Add appends a check, Down on the last row
    ''' appends one, Up may drop a trailing row and Tab returns focus to the detail grid.
    ''' </summary>
    Private Sub dgvCheck_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvCheck.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If dgvCheck.CurrentRow.Cells("bankname").Selected Then
                    SelectBank_Our()
                End If
                If dgvCheck.CurrentRow.Cells("check_number").Selected Then
                    SelectCheckNumber()
                End If
                If dgvCheck.CurrentRow.Cells("payee").Selected Then
                    SelectPayee()
                End If
                e.SuppressKeyPress = True
            Case Keys.Add
                AddCheckItem()
                e.SuppressKeyPress = True
            Case Keys.Down 'Down Key Pressed
                If myDataSetCheck.Tables(0).Rows.Count - 1 = myBindingSourceCheck.Position Then
                    AddCheckItem()
                End If
            Case Keys.Up
                If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
                If myDataSetCheck.Tables(0).Rows.Count - 1 = myBindingSourceCheck.Position Then
                    ' A last check row whose idcheck_out is still null is removed and totals
                    ' recomputed; rows with an idcheck_out are kept.
                    If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_out")) Then
                        myBindingSourceCheck.RemoveCurrent()
                        e.SuppressKeyPress = True
                        RefreshTotals()
                    End If
                End If
            Case Keys.Tab
                dgvTranDet.Focus()
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Toolbar route to the same bank lookup that Enter or double-click opens on the bankname cell.
    ''' </summary>
    Private Sub ToolStripButtonBankCheck_Click(sender As Object, e As EventArgs) Handles ToolStripButtonBankCheck.Click
        SelectBank_Our()
    End Sub
End Class
