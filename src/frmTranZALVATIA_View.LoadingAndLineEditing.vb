' Loads and edits one accounting document on this form: a header row, its detail lines with debit
' and credit amounts, and an optional explanation, each held in its own adapter, DataSet and
' BindingSource. Changing the document number text reloads the header by project, document type
' and document number. It then loads the detail lines and explanation keyed by the header's
' idtran, which is kept in IDTran and shared by the edit handlers. Editing needs gbAdminStatus or
' AddRight and is blocked once the posted checkbox is ticked. The fill routines index each select
' command's parameters by name, so those parameters must exist before any fill runs.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Partial Public Class frmTranZALVATIA_View
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header data: the binding source exposes table 0 of this DataSet, and its current position
    ''' decides which row's idtran becomes IDTran.
    ''' </summary>
    Private myAdapterTran As New MySqlDataAdapter
    Private myDataSetTran As New DataSet
    Private myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' Detail lines, rebound to dgvTranDet and BindingNavigator_TranDet on every fill because the
    ''' fill recreates the table.
    ''' </summary>
    Private myAdapterTranDet As New MySqlDataAdapter
    Private myDataSetTranDet As New DataSet
    Private myBindingSourceTranDet As New BindingSource

    ''' <summary>
    ''' Explanation rows for the current idtran; btnAddExp adds a placeholder row only when this
    ''' table is empty.
    ''' </summary>
    Private myAdapterExp As New MySqlDataAdapter
    Private myDataSetExp As New DataSet
    Private myBindingSourceExp As New BindingSource

    Private myAdapterUsers As New MySqlDataAdapter
    Private myDataSetUsers As New DataSet
    Private myBindingSourceUsers As New BindingSource

    ''' <summary>
    ''' Used document numbers for the project; this binding source, not myBindingSourceTran, drives
    ''' BindingNavigator_Tran.
    ''' </summary>
    Private myAdapterDocNumUsed As New MySqlDataAdapter
    Private myDataSetDocNumUsed As New DataSet
    Private myBindingSourceDocNumUsed As New BindingSource

    ''' <summary>
    ''' Held as text but converted with CInt in FillData_Tran, so it must hold an integer string
    ''' before loading; the empty default throws there and is shown as a message.
    ''' </summary>
    Public DocType_ID As String = ""

    Public CollectorID As Integer = 0
    ''' <summary>
    ''' Id of the loaded header row; 0 means no header is loaded, and btnAddExp and UpdateChecks
    ''' exit when it is 0.
    ''' </summary>
    Public IDTran As Integer = 0

    ''' <summary>
    ''' Selector and printing forms are created once with this form and reused for each call.
    ''' </summary>
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectClient As New frmSelectClient
    Private fSelectGL As New frmSelectGL_All
    Private fSelectBank As New frmSelectBank
    Private fSelectBankBranch As New frmSelectBankBranch
    Private fSelectDocumentUnused As New frmSelectDocumentUnused
    Private fSelectStartingNumber As New frmSelectStartingNumber
    Private fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fPrintingSetupJV As New frmPrintingSetup
    Private fPrintingJV As New frmPrintingJV
    Private fPrintingCustomJV As New frmPrintingCustomZALVATIA
    Private fSelectLoanNewRelease As New frmSelectLoanNewRelease

    ''' <summary>
    ''' Clearing the tables makes Fill recreate "tran" as table 0, so later code can keep using
    ''' Tables(0). The Finally resets the cursor that callers set to wait.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' RefreshData passes 0 when no header row was found. The rows come back for that idtran only.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Explanation(ByVal id As Integer)
        Try
            myDataSetExp.Tables.Clear()
            myAdapterExp.SelectCommand.Parameters("@idtran").Value = id
            myAdapterExp.Fill(myDataSetExp, "explanation")
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Users()
        Try
            myDataSetUsers.Tables.Clear()
            myAdapterUsers.Fill(myDataSetUsers, "Users")
            myBindingSourceUsers.DataSource = myDataSetUsers.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_DocNumUsed()
        Try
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

    ''' <summary>
    ''' Together with gbAdminStatus this grants editing; when both are False, every edit handler
    ''' here exits without a message.
    ''' </summary>
    Public AddRight As Boolean = False
    ''' <summary>
    ''' Grid properties are applied after InitializeComponent because dgvTranDet only exists once
    ''' the designer code has run.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvTranDet)
    End Sub

    ''' <summary>
    ''' Keeps at most one explanation per document: an empty table gets one placeholder row and the
    ''' textbox is unlocked, otherwise the existing text is just focused. Tables(0) must exist from
    ''' an earlier FillData_Explanation.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If IDTran = 0 Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim NewRow As DataRow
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

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocument()
    End Sub

    ''' <summary>
    ''' The order matters: the header must be filled before IDTran can be read from its current
    ''' position, and the detail lines and explanation are then loaded by that IDTran. DoEvents lets
    ''' the status label repaint before the blocking queries.
    ''' </summary>
    Private Sub RefreshData()
        Try
            lblStatus.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            lblStatus.ForeColor = Color.Green
            Application.DoEvents()
            FillData_Users()
            FillData_Tran()
            ' Reset first so that an empty header result loads lines for id 0 instead of keeping
            ' the previous document's id.
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
            End If
            FillData_TranDet(IDTran)
            FillData_Explanation(IDTran)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
            Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub

    ''' <summary>
    ''' CheckforChanges runs before the refill because FillData_Tran clears the tables and would
    ''' drop unsaved edits to the previous document.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            CheckforChanges()
            lblStatus.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            FillData_Tran()

            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Explanation(IDTran)
            Else
                IDTran = 0
                ' When no header matches, rows are cleared rather than refilled. This relies on
                ' tables left by an earlier fill.
                myDataSetTranDet.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If
            RefreshTotals()
            UpdateReadOnlyStatus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lblStatus.Text = "Ready."
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub

    ''' <summary>
    ''' Keeps a line one-sided: entering debit 500 on a row with credit 200 sets credit to 0, and
    ''' the reverse holds for credit. The row is found by using the binding source position as an
    ''' index into the table.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim myDataRow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            Dim Head As String = dgvTranDet.Columns(e.ColumnIndex).Name
            Select Case Head
                Case "debit"
                    If Not myDataRow("debit") = 0 Then
                        myDataRow("credit") = 0
                    End If
                Case "credit"
                    If Not myDataRow("credit") = 0 Then
                        myDataRow("debit") = 0
                    End If
            End Select
            ' A line linked to a check calls UpdateChecksSearch. If its credit is no longer
            ' positive, the check link and check_in are also cleared. Totals are refreshed here
            ' only for lines without a check.
            If Not IsDBNull(myDataRow("idcheck")) Then
                Dim Check As String = Nothing
                Check = myDataRow("idcheck")
                If IsNothing(Check) = False Then
                    Dim Credit As Double = myDataRow("credit")
                    If Credit > 0 Then
                        UpdateChecksSearch(Check)
                    Else
                        UpdateChecksSearch(Check)
                        myDataRow("idcheck") = DBNull.Value
                        myDataRow("check_in") = DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If
            myDataRow = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks only cells still in edit mode. An empty debit or credit cancels the edit, and so does
    ''' a line whose idtrandet is null, since DBNull leaves myIDTranDet at 0. Both messages can
    ''' appear for the same cell.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim dgvCell As DataGridViewCell
            dgvCell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            If dgvCell.IsInEditMode = True Then
                Dim myIDTranDet As Integer = 0
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                    myIDTranDet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")
                End If
                Dim value As String = Trim(dgvCell.EditedFormattedValue)
                Dim Head As String = dgvTranDet.Columns(e.ColumnIndex).Name
                Select Case Head
                    Case "debit"
                        If value = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                        If myIDTranDet <= 0 Then
                            MsgBox("Please enter account/loan first.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If value = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                        If myIDTranDet <= 0 Then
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
    ''' Picks the lookup routine from the selected cell's column; an empty detail table exits before
    ''' CurrentRow is used.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If
        Dim n As DataGridViewRow = dgvTranDet.CurrentRow
        If n.Cells("doc_num_ar").Selected = True Then
            'open account_ar form
            UpdateAccountReference()
        ElseIf n.Cells("doc_num_loan").Selected = True Then
            'open loan form
            UpdateLoanPreviousBalance()
        ElseIf n.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf n.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf n.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf n.Cells("account_name").Selected = True Then
            UpdateClient()
        End If
        n = Nothing
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells, so the handler is removed first. This
    ''' avoids stacking duplicates and drops the numeric filter when a non-amount column is edited.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = CType(e.Control, TextBox)
                ' Attach the KeyPress event handler and specify the condition as shown below
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    Private Sub dgvTranDet_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.GotFocus

    End Sub

    ''' <summary>
    ''' Enter opens the same lookups as a double-click, plus UpdateChecks for check_in, and is
    ''' suppressed so the grid does not move down. The numeric keypad plus key adds a line. F10, F11
    ''' and F12 open the loan, account and GL lookups.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim Row As DataGridViewRow = dgvTranDet.CurrentRow
                If Row.Cells("doc_num_ar").Selected = True Then
                    'open account_ar form
                    UpdateAccountReference()
                ElseIf Row.Cells("doc_num_loan").Selected = True Then
                    'open loan form
                    UpdateLoanPreviousBalance()
                ElseIf Row.Cells("client_code").Selected = True Then
                    UpdateClient()
                ElseIf Row.Cells("account_name").Selected = True Then
                    UpdateClient()
                ElseIf Row.Cells("gl4_code").Selected = True Then
                    UpdateGL()
                ElseIf Row.Cells("gl4_name").Selected = True Then
                    UpdateGL()
                ElseIf Row.Cells("check_in").Selected = True Then
                    UpdateChecks()
                End If
                Row = Nothing
                e.SuppressKeyPress = True
            Case Keys.Add
                AddTrandetItem()
                e.SuppressKeyPress = True
            Case Keys.Down
                Dim count As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                ' Compares the last row index with the position: with 3 rows, count is 2, so
                ' pressing Down at position 2 appends a new line and anywhere else only moves.
                Select Case count = myBindingSourceTranDet.Position
                    Case Is = True
                        AddTrandetItem()
                End Select
            Case Keys.Up
                Dim last As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                ' Up on the last line removes it only when it has no idtrandet, which takes back a
                ' blank line added by Down.
                Select Case last = myBindingSourceTranDet.Position
                    Case Is = True
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idtrandet")) Then
                            myBindingSourceTranDet.RemoveCurrent()
                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                End Select
            Case Keys.F10
                UpdateLoanPreviousBalance()
            Case Keys.F11
                UpdateAccountReference()
            Case Keys.F12
                UpdateGL()
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' EndEdit pushes pending control edits into the rows so HasChanges can see them. Answering No
    ''' leaves the changes in tables that the caller's next fill clears.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()
            Dim SaveDoc As MsgBoxResult
            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                SaveDoc = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text)
                If SaveDoc = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Removal is written to the database at once through the adapter's Update, with no separate
    ''' save step. The idcheck is read before the row is removed, while the position still points at
    ''' it.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            Select Case MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text)
                Case MsgBoxResult.Yes
                    Dim check As String = ""
                    If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) Then
                        check = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")
                    End If
                    myBindingSourceTranDet.RemoveCurrent()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    RefreshTotals()

                    MsgBox("Delete successful.", MsgBoxStyle.Information, Text)

                Case MsgBoxResult.No

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The document number is captured before the header row is removed, because DocumentUnUsed
    ''' needs it after the delete. The current used-number entry is then removed from the list, and
    ''' the form reloads only if entries remain.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If
            Select Case MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text)
                Case MsgBoxResult.Yes
                    lblStatus.ForeColor = Color.Green
                    lblStatus.Text = "Deleting record. Please wait..."
                    Application.DoEvents()
                    Dim DocNumUsed As String
                    DocNumUsed = TextBoxDocNumID.Text
                    myBindingSourceTran.RemoveCurrent()
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                        myBindingSourceDocNumUsed.RemoveCurrent()
                    End If

                    If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                        RefreshData()
                    End If
                    DocumentUnUsed(DocNumUsed)
                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

                Case MsgBoxResult.No

            End Select

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            lblStatus.ForeColor = Color.DimGray
            lblStatus.Text = "Ready."
        End Try
    End Sub

    Private Sub ToolStripButtonAddTranDet_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub

    Private Sub ToolStripButtonLoan_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonLoan.Click
        UpdateLoanPreviousBalance()
    End Sub

    Private Sub ToolStripButtonAccount_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAccount.Click
        UpdateAccountReference()
    End Sub

    ''' <summary>
    ''' Find returns -1 when no match exists. Otherwise it locates the first line with a null
    ''' idtrandet, and that unsaved line is removed when focus leaves the grid. Only one such line
    ''' is removed per call.
    ''' </summary>
    Private Sub dgvTranDet_Leave(sender As Object, e As System.EventArgs) Handles dgvTranDet.Leave
        Dim FoundRowIndex As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
        If FoundRowIndex >= 0 Then
            myBindingSourceTranDet.Position = FoundRowIndex
            myBindingSourceTranDet.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Totals start at zero so an empty table shows 0.00. The third FormatNumber argument adds
    ''' parentheses for negatives: debits of 1,500 and 1,000 against a credit of 3,000 show a
    ''' difference of (500.00).
    ''' </summary>
    Private Sub RefreshTotals()
        TextBoxDifference.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalDebit.Text = FormatNumber(0, 2, TriState.True, TriState.True)
        TextBoxTotalCredit.Text = FormatNumber(0, 2, TriState.True, TriState.True)

        If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
            Dim Debit As Double = myDataSetTranDet.Tables(0).Compute("sum(debit)", "")
            Dim Credit As Double = myDataSetTranDet.Tables(0).Compute("sum(credit)", "")
            TextBoxTotalDebit.Text = FormatNumber(Debit, 2, TriState.True, TriState.True)
            TextBoxTotalCredit.Text = FormatNumber(Credit, 2, TriState.True, TriState.True)
            TextBoxDifference.Text = FormatNumber(Debit - Credit, 2, TriState.True, TriState.True)
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order: rights, a loaded header, an unposted document, at least one line, a
    ''' positive credit on the current line, and a client on that line. Only when all pass does it
    ''' write the locals check_in and idcheck into the current line and refresh the totals.
    ''' </summary>
    Private Sub UpdateChecks()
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
            MsgBox("No items found.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        If Not myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("credit") > 0 Then
            MsgBox("No amount. Fill-up the credit value.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        Dim idclient As String = Nothing
        Dim account_name As String = Nothing
        Dim thiscredit As Double = 0
        Dim check_in As String = Nothing
        Dim idcheck As String = Nothing
        Dim thisremarks As String = Nothing

        Dim myDataRow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

        ' A line without a client stops here with a message, before any check fields are written.
        If IsDBNull(myDataRow("idclient")) Then
            MsgBox("No client found.", MsgBoxStyle.Information, Text)
            Exit Sub
        ElseIf idclient = Nothing Then
            idclient = myDataRow("idclient")
        ElseIf Not idclient = myDataRow("idclient") Then
            MsgBox("Client is not the same.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        account_name = myDataRow("account_name")

        myDataRow("check_in") = check_in
        myDataRow = Nothing
        Dim myDataRow2 As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
        myDataRow2("idcheck") = idcheck

        myDataRow2 = Nothing
        RefreshTotals()
    End Sub

End Class
