' Edits a cash disbursement document made of a header (Tran), detail lines (TranDet), checks and
' one explanation row, each held in its own DataSet filled by a MySqlDataAdapter and shown through
' a BindingSource. IDTran holds the id of the header row now current; it is reset on every header
' reload and keys the loads of lines, checks and explanation. Most edit handlers first require
' gbAdminStatus or AddRight and an unposted document. Deletes are written to the database right
' away, while other edits stay in the DataSets until SaveDocument, which CheckforChanges offers
' before the document is reloaded.
Option Explicit On

Imports MySql.Data.MySqlClient
Partial Public Class frmTranCashDisbursementCash
    Inherits System.Windows.Forms.Form

    Friend WithEvents myAdapterOtherCash As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetOtherCash As New DataSet
    Friend WithEvents myBindingSourceOtherCash As New BindingSource


    ''' <summary>
    ''' Each adapter, DataSet and BindingSource set holds one query result. The code always reads
    ''' Tables(0) of the set and uses the binding source's Position as the row index into that
    ''' table.
    ''' </summary>
    Friend WithEvents myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetTran As New DataSet
    Friend WithEvents myBindingSourceTran As New BindingSource

    Friend WithEvents myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetTranDet As New DataSet
    Friend WithEvents myBindingSourceTranDet As New BindingSource

    Friend WithEvents myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetCheck As New DataSet
    Friend WithEvents myBindingSourceCheck As New BindingSource

    Friend WithEvents myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetExp As New DataSet
    Friend WithEvents myBindingSourceExp As New BindingSource

    Friend WithEvents myAdapterUsers As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetUsers As New DataSet
    Friend WithEvents myBindingSourceUsers As New BindingSource

    Friend WithEvents myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetDocNumUsed As New DataSet
    Friend WithEvents myBindingSourceDocNumUsed As New BindingSource

    Dim DocType_ID As String = ""
    ''' <summary>
    ''' Id of the loaded document; 0 means none is loaded. btnAddExp_Click refuses to add an
    ''' explanation while it is 0.
    ''' </summary>
    Dim IDTran As Integer = 0
    ''' <summary>
    ''' Picker dialogs are built once with the form. SelectBank_Our reopens fSelectBank with
    ''' ShowDialog each time and then reads its *_return properties.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectLoanNewRelease As New frmSelectLoanNewRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectGL As New frmSelectGL_All
    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fPrintingCustomCVCash As New frmPrintingCustomCVCash
    Dim fItemExplanation As New frmItemExplanation
    ''' <summary>
    ''' When this is False and gbAdminStatus is also False, the add, delete and change-prompt
    ''' handlers exit at once.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim Client_INFO As CLIENT_INFO = New CLIENT_INFO
    ''' <summary>
    ''' Filled by the document delete handler and then passed to Add_Audit_Trail as the activity and
    ''' the reference/date text.
    ''' </summary>
    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent, because the grids exist only once it has run.
        Set_DataGridview_Properties5(dgvTranDet)
        Set_DataGridview_Properties5(dgvCheck)

    End Sub
#Region "TRANDET"

    ''' <summary>
    ''' Creates the explanation row for the document. The row is keyed to IDTran and stays unsaved
    ''' until SaveDocument.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' At most one explanation row is made here. If one already exists, the button only
            ' moves focus to the text box.
            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                Dim Row As DataRow = myDataSetExp.Tables(0).NewRow
                Row("idtran") = IDTran
                Row("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(Row)
                ' The text box is unlocked only when this handler creates the row.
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
    ''' Reloads users and the header, then takes IDTran from the header's current row and loads that
    ''' document's lines, checks and explanation. IDTran must be read after FillData_Tran, because
    ''' it comes from the freshly filled table. If there are no header rows, the child loads run
    ''' with id 0.
    ''' </summary>
    Private Sub RefreshData()
        Try
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()

            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The id is read as text and assigned to an Integer through implicit conversion.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
            End If
            FillData_TranDet(IDTran)
            FillData_Check(IDTran)
            FillData_Explanation(IDTran)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
            ' Sits in Finally, so the status text, cursor and focus are restored even after an
            ' error.
            dgvTranDet.Focus()
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub
    ''' <summary>
    ''' A new document number reloads everything. CheckforChanges runs first so that unsaved edits
    ''' to the previous document can be saved before the refill replaces them.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try
            CheckforChanges()
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            FillData_Tran()
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                FillData_TranDet(IDTran)
                FillData_Check(IDTran)
                FillData_Explanation(IDTran)
            Else
                myDataSetTranDet.Tables(0).Clear()
                myDataSetCheck.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If

            RefreshTotals()
            UpdateReadOnlyStatus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready"
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshData.Click
        RefreshData()
    End Sub
    ''' <summary>
    ''' Keeps each line one-sided: a nonzero debit zeroes the credit and a nonzero credit zeroes the
    ''' debit. For example, a line with credit 500 on which the user enters debit 200 ends with
    ''' credit 0. The row is taken from the table at the binding source's position, not from
    ''' e.RowIndex.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            Dim RowEdit As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    If Not RowEdit("debit") = 0 Then
                        RowEdit("credit") = 0
                    End If
                Case "credit"
                    If Not RowEdit("credit") = 0 Then
                        RowEdit("debit") = 0
                    End If
            End Select

            ' A line linked to a check has that check recomputed through UpdateChecksSearch. This
            ' handler calls RefreshTotals only for lines with no check link.
            If Not IsDBNull(RowEdit("idcheck")) Then
                Dim idcheck_string As String = Nothing
                idcheck_string = RowEdit("idcheck")
                If Not idcheck_string Is Nothing Then
                    Dim amount As Double = RowEdit("credit")
                    ' A positive credit keeps the link. A credit of zero or less recomputes the
                    ' check and then detaches the line by clearing idcheck and check_in. In the
                    ' example above, the line's credit becomes 0, so it is detached.
                    If amount > 0 Then
                        UpdateChecksSearch(idcheck_string)
                    Else
                        UpdateChecksSearch(idcheck_string)
                        RowEdit("idcheck") = System.DBNull.Value
                        RowEdit("check_in") = System.DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If

            RowEdit = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Runs only while the cell is being edited. It refuses an empty debit or credit, and it
    ''' refuses any amount on a line whose idtrandet is null or not positive. Both messages can
    ''' appear for the same edit.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim aCell As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)
            If aCell.IsInEditMode Then
                Dim ID As Integer = 0
                ' A null idtrandet is treated as 0, so the edit is rejected.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    ID = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                End If
                Dim editedText As String = Trim(CStr(aCell.EditedFormattedValue))
                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If editedText = "" Then
                            MsgBox("Empty debit not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                        If ID <= 0 Then
                            MsgBox("Please enter account/loan first.", vbInformation, Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If editedText = "" Then
                            MsgBox("Empty credit not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                        If ID <= 0 Then
                            MsgBox("Please enter account/loan first.", vbInformation, Text)
                            e.Cancel = True
                        End If
                End Select
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the selected cell. The GL code and GL name columns open the same picker, as do
    ''' client code and account name. Only the first matching cell in this order acts.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick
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
    ''' The grid reuses one TextBox for every text cell, so the numeric filter is always removed
    ''' first. It is then re-added only for debit or credit. Without the removal, handlers would
    ''' pile up and the filter would stay on text columns.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Enter repeats the double-click dispatch, and the Add key appends a line. Down on the last
    ''' row appends a line. Up on the last row discards it if it has no idtrandet. F10 opens the
    ''' loan balance picker and Tab jumps to the check grid.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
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
            Case Keys.Down
                ' For example, with 3 rows and Position 2, MaxRowIndex is 2, so Down adds a fourth
                ' line.
                Dim MaxRowIndex As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If MaxRowIndex = myBindingSourceTranDet.Position Then
                    AddTrandetItem()
                End If
            Case Keys.Up
                Dim MaxRowIndex As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If dgvTranDet.RowCount > 0 Then
                    If MaxRowIndex = myBindingSourceTranDet.Position Then
                        ' Only an unsaved last row (null idtrandet) is removed. Rows already saved
                        ' are never dropped by this key.
                        If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                            myBindingSourceTranDet.RemoveCurrent()
                            e.SuppressKeyPress = True
                            dgvTranDet.Refresh()
                        End If
                    End If
                End If
            Case Keys.F10
                UpdateLoanPreviousBalance()
            Case Keys.Tab
                dgvCheck.Focus()
                e.SuppressKeyPress = True

        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Commits pending edits from all four binding sources so that HasChanges can see them, then
    ''' offers to save. Users without rights and posted documents get no prompt. Answering No leaves
    ''' the changes in the DataSets, where the caller's reload replaces them.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()
            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Or myDataSetCheck.HasChanges = True Then
                Dim answer As Integer
                answer = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text)
                If answer = MsgBoxResult.Yes Then
                    SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#Region "CHECK"


    ''' <summary>
    ''' The check id is read before RemoveCurrent because the row is gone afterwards. The deletion
    ''' is written to the database at once rather than waiting for Save.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            ' Nothing is asked when the grid has no lines.
            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub
            Dim answer As Integer
            answer = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Text)
            If answer = MsgBoxResult.Yes Then

                Dim idcheck As String = Nothing
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If
                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                ' The Select passes only rows in the Deleted state to Update. Inserted or edited
                ' lines on the grid stay pending until Save.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0).Select(Nothing, Nothing, DataViewRowState.Deleted))
                ' A line with no check link skips the check recomputation and goes straight to the
                ' totals.
                If Not idcheck Is Nothing Then
                    UpdateChecksSearch(idcheck)
                    myBindingSourceCheck.EndEdit()
                    ' Only the check recomputed for the deleted line is written: another check's amount may
                    ' hold an unsaved line edit, which waits for Save.
                    If myBindingSourceCheck.Find("idcheck_in", idcheck) >= 0 Then myAdapterCheck.Update(New DataRow() {myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position)})

                End If
                RefreshTotals()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the current header row and writes the whole header table at once. It then drops the
    ''' current document-number entry and records an audit entry.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTran.Tables(0).Rows.Count <= 0 Then Exit Sub
            Dim answer As Integer
            answer = MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Text)
            If answer = MsgBoxResult.Yes Then
                ' Audit text is built before the row is removed, taking the date picker and
                ' document number as they stand. It has the form "#<number> / <yyyy-MMM-dd>".
                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                audit_reference = "#" & TextBoxDocNum.Text
                audit_activity = "DELETE"
                audit_str = audit_reference & " / " & audit_doc_date

                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                ' Updating the whole header table writes this deletion together with any other
                ' pending header changes.
                myAdapterTran.Update(myDataSetTran.Tables(0))

                Dim DocNumString As String = TextBoxDocNumID.Text
                ' The document-number-used list loses its current entry in memory. The form
                ' reloads only if that list still has rows afterwards.
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    myBindingSourceDocNumUsed.RemoveCurrent()
                End If
                If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                    RefreshData()
                End If
                Add_Audit_Trail(audit_activity, "CV", audit_str)
                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one formats the error through ErrorMessage and shows
            ' it as an exclamation.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            MDIParent1.StatusInitial.Text = "Ready."
        End Try
    End Sub

    ''' <summary>
    ''' Frees the check number via ReSet_CheckUsed, then removes the check row. The whole check
    ''' table is then written, so other pending check edits are saved too.
    ''' </summary>
    Private Sub ToolStripButtonCheckDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCheckDelete.Click
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count = 0 Then Exit Sub
            Dim answer As Integer
            answer = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Text)
            If answer = MsgBoxResult.Yes Then
                ' The check number id is read before RemoveCurrent, while the row is still
                ' current.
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
    Private Sub ToolStripButtonAddTranDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddTranDet.Click
        AddTrandetItem()
    End Sub
    Private Sub ToolStripButtonAddCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddCheck.Click
        AddCheckItem()
    End Sub
    ''' <summary>
    ''' Totals follow every finished edit in the check grid.
    ''' </summary>
    Private Sub dgvCheck_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCheck.CellEndEdit
        RefreshTotals()

    End Sub
    ''' <summary>
    ''' A check amount must be present and greater than zero, and a check date must not be empty. A
    ''' valid amount refreshes totals already during validation.
    ''' </summary>
    Private Sub dgvCheck_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvCheck.CellValidating

        Try
            Dim aCell As DataGridViewCell = dgvCheck(e.ColumnIndex, e.RowIndex)
            If aCell.IsInEditMode Then
                Dim aEditingControl As Control = dgvCheck.EditingControl
                Dim editedText As String = Trim(CStr(aCell.EditedFormattedValue))
                Select Case dgvCheck.Columns(e.ColumnIndex).Name
                    Case "check_amount"
                        ' OrElse stops an empty string from reaching the numeric comparison. There
                        ' the text is converted implicitly, and non-numeric text would raise an
                        ' error that goes to the Catch.
                        If editedText = "" OrElse editedText <= 0 Then
                            MsgBox("Must have an amount.", vbInformation, Text)
                            e.Cancel = True
                        Else
                            RefreshTotals()
                        End If
                    Case "check_date"
                        If editedText = "" Then
                            MsgBox("Empty check date not allowed.", vbInformation, Text)
                            e.Cancel = True
                        End If
                End Select
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' These are separate Ifs, unlike the detail grid. Each selected cell among bank, check number
    ''' and payee opens its own picker in turn.
    ''' </summary>
    Private Sub dgvCheck_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.DoubleClick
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
    ''' Same handler reuse as in the detail grid. Here only check_amount gets the numeric key
    ''' filter.
    ''' </summary>
    Private Sub dgvCheck_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCheck.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvCheck
                Dim tb As TextBox = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("check_amount").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Recolours the column headers when the check grid takes focus.
    ''' </summary>
    Private Sub dgvCheck_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCheck.GotFocus
        ColumnHeaderColor_GotFocus(dgvCheck)
    End Sub
    ''' <summary>
    ''' Mirrors the detail grid's keys. Enter opens the picker for the selected cell, and Add or
    ''' Down on the last row appends a check. Up removes a last row with null idcheck_out and
    ''' refreshes totals. Tab returns to the detail grid.
    ''' </summary>
    Private Sub dgvCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCheck.KeyDown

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
                Dim MaxRowIndex As Integer = myDataSetCheck.Tables(0).Rows.Count - 1
                ' For example, with 2 checks and Position 1, Down appends a third.
                If MaxRowIndex = myBindingSourceCheck.Position Then
                    AddCheckItem()
                End If
            Case Keys.Up
                If myDataSetCheck.Tables(0).Rows.Count > 0 Then
                    Dim MaxRowIndex As Integer = myDataSetCheck.Tables(0).Rows.Count - 1
                    If MaxRowIndex = myBindingSourceCheck.Position Then
                        If IsDBNull(myDataSetCheck.Tables(0).Rows(myBindingSourceCheck.Position).Item("idcheck_out")) Then
                            myBindingSourceCheck.RemoveCurrent()
                            e.SuppressKeyPress = True
                            RefreshTotals()
                        End If
                    End If
                Else
                    Exit Sub
                End If

            Case Keys.Tab
                dgvTranDet.Focus()
                e.SuppressKeyPress = True
        End Select

    End Sub
#End Region
    Private Sub ToolStripButtonBankCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBankCheck.Click
        SelectBank_Our()
    End Sub
    ''' <summary>
    ''' Checks only for a posted document and an empty check grid, not user rights. On OK it copies
    ''' the bank id, bank name and the bank's idgl4 into the current check row. Cancel leaves the
    ''' row as it was.
    ''' </summary>
    Private Sub SelectBank_Our()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetCheck.Tables(0).Rows.Count <= 0 Then Exit Sub
            If fSelectBank.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetCheck.Tables(0)
                    .Rows(myBindingSourceCheck.Position)("idbank_our") = fSelectBank.Idbank_return
                    .Rows(myBindingSourceCheck.Position)("bankname") = fSelectBank.bankname_return
                    .Rows(myBindingSourceCheck.Position)("idgl4") = fSelectBank.Idgl4_return
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
