' Loads and edits a reprintable cash collection document, using one MySQL adapter, DataSet and
' BindingSource for each table it shows: header, other cash, detail lines, checks, explanation,
' users and used document numbers. Changing the document number first offers to save pending edits
' through CheckforChanges, then loads the header, and the header row at the binding position
' supplies IDTran, which keys the detail, check and explanation loads. IDTran and Reprint_Status
' are shared by all handlers. Every editing path first requires gbAdminStatus or AddRight and an
' unchecked CheckBoxPosted, and otherwise returns without a message.
Partial Public Class frmTranCashCollectionReprint
    Inherits Form

    ''' <summary>
    ''' Each table uses an adapter, DataSet and BindingSource triple, and the handlers read
    ''' Tables(0).Rows(BindingSource.Position). That only works while the bound view keeps the
    ''' table's row order, so sorting or filtering through the BindingSource would make the handlers
    ''' read the wrong row.
    ''' </summary>
    Dim WithEvents myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ''' <summary>
    ''' Other cash is refreshed by RefreshData before the header, but not when the document number
    ''' changes.
    ''' </summary>
    Dim WithEvents myAdapterOtherCash As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetOtherCash As New DataSet
    Dim myBindingSourceOtherCash As New BindingSource

    ''' <summary>
    ''' Detail lines carry debit, credit, idcheck and idtrandet. A row that has never been saved
    ''' still has idtrandet as DBNull, and the key handlers use that to tell an unsaved trailing row
    ''' from a stored one.
    ''' </summary>
    Dim WithEvents myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    ''' <summary>
    ''' These check rows are shown in dgvCheck, whose columns are built by hand in New. Deleting a
    ''' detail line saves this table straight away through myAdapterCheck.
    ''' </summary>
    Dim WithEvents myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    ''' <summary>
    ''' btnAddExp_Click keeps this table at one explanation row per transaction by deleting the
    ''' stored row before it adds a new one.
    ''' </summary>
    Dim WithEvents myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetExp As New DataSet
    Dim myBindingSourceExp As New BindingSource

    ''' <summary>
    ''' Users are the first table reloaded by RefreshData.
    ''' </summary>
    Dim WithEvents myAdapterUsers As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetUsers As New DataSet
    Dim myBindingSourceUsers As New BindingSource

    'tag DATE
    Dim WithEvents myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetDocNumUsed As New DataSet
    Dim myBindingSourceDocNumUsed As New BindingSource
    Dim DocType_ID As String = ""
    Dim CollectorID As Integer = 0
    Public Client_INFO As ModuleStructures.CLIENT_INFO = Nothing
    ''' <summary>
    ''' Key of the header currently shown. A value of 0 means no header was found, and
    ''' btnAddExp_Click exits on 0 so no explanation is attached to a missing transaction.
    ''' </summary>
    Dim IDTran As Integer = 0

    ''' <summary>
    ''' Copied from the header's reprint column on each load, and reset to False first so a number
    ''' with no match never keeps the previous document's value.
    ''' </summary>
    Dim Reprint_Status As Boolean = False

    ''' <summary>
    ''' Each picker dialog is created once with this form and reused for every lookup, so any state
    ''' it keeps carries over between uses.
    ''' </summary>
    Private fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Private fSelectAccountRegister As New frmSelectAccountRegister
    Private fSelectClient As New frmSelectClientNoClosed
    Private fSelectGL As New frmSelectGL
    Private fSelectBank As New frmSelectBank
    Private fSelectBankBranch As New frmSelectBankBranch
    Private fSelectDocumentUnused As New frmSelectDocumentUnused
    Private fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fSelectStartingNumber As New frmSelectStartingNumber
    Private fSelectCollector As New frmSelectCollector
    Private fCOHInterface As New frmCOHInterface
    Private fPrintingCustomOR As New frmPrintingCustomORReprint
    Private fPrintingSetupOR As New frmPrintingSetup
    Private fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' Together with gbAdminStatus this gates every edit. When both are False, the save,
    ''' add-explanation and delete handlers return silently and CheckforChanges offers no save.
    ''' </summary>
    Dim AddRight As Boolean = False
    ' Set by CheckforChanges when the user chose to save and the save did not succeed.
    Private SaveFailed As Boolean = False
    Dim Collector_Change As Boolean = False

    Dim audit_activity As String = ""
    Dim audit_str As String = ""
    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""


    Dim LimitString As String = " LIMIT 20"

    ''' <summary>
    ''' Applies the shared grid styling to both grids after InitializeComponent, then builds
    ''' dgvCheck's columns in code so each one binds by DataPropertyName to the check query's
    ''' fields.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(dgvTranDet)
        Set_DataGridview_Properties5(dgvCheck)

        With dgvCheck
            Dim dgvTBColIDCheckIn As DataGridViewTextBoxColumn
            Dim dgvTBColIDTran As DataGridViewTextBoxColumn
            Dim dgvTBColCheckNumber As DataGridViewTextBoxColumn
            Dim dgvCalColCheckDate As CalendarColumn
            Dim dgvTBColCheckAmount As DataGridViewTextBoxColumn
            Dim dgvTBColIDBank As DataGridViewTextBoxColumn
            Dim dgvTBColIDBankBranch As DataGridViewTextBoxColumn
            Dim dgvTBColIDClient As DataGridViewTextBoxColumn
            Dim dgvTBColPayee As DataGridViewTextBoxColumn
            Dim dgvTBColDateCleared As DataGridViewTextBoxColumn
            Dim dgvTBColDeposited As DataGridViewTextBoxColumn
            Dim dgvTBColBank As DataGridViewTextBoxColumn
            Dim dgvTBColBranch As DataGridViewTextBoxColumn
            Dim dgvTBColCheckType As DataGridViewTextBoxColumn
            Dim dgvTBColPayor As DataGridViewTextBoxColumn

            ' Key and status columns are kept hidden, but they stay bound so their values stay on
            ' the grid rows alongside the shown fields.
            dgvTBColIDCheckIn = New DataGridViewTextBoxColumn
            With dgvTBColIDCheckIn
                .DataPropertyName = "idcheck_in"
                .HeaderText = "idcheck_in"
                .Name = "idcheck_in"
                .Visible = False
            End With

            dgvTBColIDTran = New DataGridViewTextBoxColumn
            With dgvTBColIDTran
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With

            dgvTBColCheckNumber = New DataGridViewTextBoxColumn
            With dgvTBColCheckNumber
                .DataPropertyName = "check_number"
                .HeaderText = "Chk #"
                .Name = "check_number"
                .Width = 80
                .MaxInputLength = 16
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' Unlike the text columns, this date column is not marked ReadOnly here.
            dgvCalColCheckDate = New CalendarColumn
            With dgvCalColCheckDate
                .DataPropertyName = "check_date"
                .HeaderText = "Date"
                .Name = "check_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            dgvTBColCheckAmount = New DataGridViewTextBoxColumn
            With dgvTBColCheckAmount
                .DataPropertyName = "check_amount"
                .HeaderText = "Amount"
                .Name = "check_amount"
                .Width = 100
                ' n2 shows two decimals with group separators under the current culture, so 1234.5
                ' appears as 1,234.50.
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            dgvTBColIDBank = New DataGridViewTextBoxColumn
            With dgvTBColIDBank
                .DataPropertyName = "idbank"
                .HeaderText = "idbank"
                .Name = "idbank"
                .Visible = False
            End With

            dgvTBColIDBankBranch = New DataGridViewTextBoxColumn
            With dgvTBColIDBankBranch
                .DataPropertyName = "idbank_branch"
                .HeaderText = "idbank_branch"
                .Name = "idbank_branch"
                .Visible = False
            End With

            dgvTBColIDClient = New DataGridViewTextBoxColumn
            With dgvTBColIDClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            dgvTBColPayee = New DataGridViewTextBoxColumn
            With dgvTBColPayee
                .DataPropertyName = "payee"
                .HeaderText = "Payee"
                .Name = "payee"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            dgvTBColDateCleared = New DataGridViewTextBoxColumn
            With dgvTBColDateCleared
                .DataPropertyName = "date_cleared"
                .HeaderText = "date_cleared"
                .Name = "date_cleared"
                .Visible = False
            End With

            dgvTBColDeposited = New DataGridViewTextBoxColumn
            With dgvTBColDeposited
                .DataPropertyName = "deposited"
                .HeaderText = "deposited"
                .Name = "deposited"
                .Visible = False
            End With

            dgvTBColBank = New DataGridViewTextBoxColumn
            With dgvTBColBank
                .DataPropertyName = "bankname"
                .HeaderText = "Bank"
                .Name = "bankname"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            dgvTBColBranch = New DataGridViewTextBoxColumn
            With dgvTBColBranch
                .DataPropertyName = "branch"
                .HeaderText = "Branch"
                .Name = "branch"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            dgvTBColCheckType = New DataGridViewTextBoxColumn
            With dgvTBColCheckType
                .DataPropertyName = "check_type"
                .HeaderText = "Type"
                .Name = "check_type"
                .Width = 50
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            dgvTBColPayor = New DataGridViewTextBoxColumn
            With dgvTBColPayor
                .DataPropertyName = "account_name"
                .HeaderText = "Payor"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' Fill makes the payor column take whatever width the fixed-width columns leave.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            ' The order of adding sets the display order: the visible columns come first, left to
            ' right, then the hidden keys. btnAddExp_Click looks up bankname, branch and
            ' check_number by Name, so renaming a column breaks that prefill.
            .Columns.Add(dgvTBColCheckNumber)
            .Columns.Add(dgvCalColCheckDate)
            .Columns.Add(dgvTBColBank)
            .Columns.Add(dgvTBColBranch)
            .Columns.Add(dgvTBColPayor)
            .Columns.Add(dgvTBColPayee)
            .Columns.Add(dgvTBColCheckType)
            .Columns.Add(dgvTBColCheckAmount)
            .Columns.Add(dgvTBColIDCheckIn)
            .Columns.Add(dgvTBColIDTran)
            .Columns.Add(dgvTBColIDBank)
            .Columns.Add(dgvTBColIDBankBranch)
            .Columns.Add(dgvTBColIDClient)
            .Columns.Add(dgvTBColDateCleared)
            .Columns.Add(dgvTBColDeposited)
        End With

    End Sub

    ''' <summary>
    ''' Replaces the transaction's explanation with a fresh placeholder row, prefilled from the
    ''' first check when there is one.
    ''' </summary>
    Private Sub btnAddExp_Click(sender As Object, e As EventArgs) Handles btnAddExp.Click
        Try
            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If
            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            'check if an explanation exists already for the current transaction
            Dim myRowExp As DataRow
            ' The existing row is deleted in the database at once, not on the next save. After a
            ' successful Update the deleted row leaves the table, so with one row stored the count
            ' drops to 0 and the block below creates the replacement.
            If myDataSetExp.Tables(0).Rows.Count > 0 Then
                myBindingSourceExp.RemoveCurrent()
                myBindingSourceExp.EndEdit()
                myAdapterExp.Update(myDataSetExp.Tables(0))
            End If

            If myDataSetExp.Tables(0).Rows.Count = 0 Then
                ' The new row is only added to the DataSet and reaches the database when
                ' SaveDataTable runs. It links to the header through idtran.
                myRowExp = myDataSetExp.Tables(0).NewRow
                myRowExp("idtran") = IDTran
                myRowExp("explanation") = "<Explanation>"
                myDataSetExp.Tables(0).Rows.Add(myRowExp)
                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()

                ' The text is built as bank-branch #number. For example bank Bank A, branch Main
                ' and check 00123 give "Bank A-Main #00123". The & "" turns empty cells into empty
                ' text, so they add nothing to the result.
                If dgvCheck.Rows.Count > 0 Then
                    Dim Bank As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
                    Dim Branch As String = dgvCheck.Rows(0).Cells("branch").Value & ""
                    Dim CheckNumber As String = dgvCheck.Rows(0).Cells("check_number").Value & ""

                    Me.TextBoxExplanation.Text = Bank & "-" & Branch & " #" & CheckNumber
                End If
            Else
                ' Reached only when rows remain after the delete above, and then the existing text
                ' is just focused.
                TextBoxExplanation.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The posted check comes before the rights check, and both exit silently. SaveDataTable's
    ''' success flag is not used here, and focus returns to the detail grid whether or not the save
    ''' succeeds.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        Try

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            SaveDataTable()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            dgvTranDet.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads everything in a fixed order: users, other cash, header, then the three child tables
    ''' keyed by the header's idtran. When no header row comes back, IDTran stays 0 and the child
    ''' loads are called with 0.
    ''' </summary>
    Private Sub RefreshData()

        Try

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the status text and wait cursor paint before the loads block the UI
            ' thread.
            Application.DoEvents()

            FillData_Users()

            FillData_OtherCash()

            'TEXTBOX SEARCH
            FillData_Tran()

            IDTran = 0
            Reprint_Status = False
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The text from ToString is converted back to Integer on assignment. The header
                ' row at the current binding position is taken, which right after a fill is the
                ' first row.
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                Reprint_Status = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("reprint")
            End If

            FillData_TranDet(IDTran)

            FillData_Check(IDTran)

            FillData_Explanation(IDTran)


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready."
            Me.Cursor = Cursors.Default
            dgvTranDet.Focus()
        End Try

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        AddNewDocument()
        dgvTranDet.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every change to the document number. Pending edits to the previous document are
    ''' offered for saving first, and if that save fails the handler stops so those edits are not
    ''' overwritten by the load.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDocNumID.TextChanged
        Try

            CheckforChanges()
            If SaveFailed = True Then Exit Sub

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Reprint_Status = False
            FillData_Tran()

            ' Child tables are loaded only for a matching header. With no match they are just
            ' cleared and IDTran set to 0, so the grids never show lines from the previous
            ' document.
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                Reprint_Status = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("reprint")

                FillData_TranDet(IDTran)

                FillData_Check(IDTran)

                FillData_Explanation(IDTran)

            Else
                IDTran = 0
                myDataSetTranDet.Tables(0).Clear()
                myDataSetCheck.Tables(0).Clear()
                myDataSetExp.Tables(0).Clear()
            End If
            ' Totals and read-only state are refreshed on both paths, so an empty result also
            ' resets them.
            RefreshTotals()
            UpdateReadOnlyStatus()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MDIParent1.StatusInitial.Text = "Ready."
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRefreshData_Click(sender As Object, e As EventArgs) Handles btnRefreshData.Click
        ' Unsaved edits are offered for saving first, as when switching documents; the reload would drop them.
        CheckforChanges()
        If SaveFailed = True Then Exit Sub
        RefreshData()
    End Sub

    ''' <summary>
    ''' Keeps debit and credit exclusive on a line: entering 500 in debit sets credit to 0, and the
    ''' reverse. It then syncs any linked check.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try
            '---MODIFICATION START---
            'when something is not zero/null on debit/credit, other's gotta be zero/null
            Dim drTranDet As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    If Not drTranDet.Item("debit") = 0 Then
                        drTranDet.Item("credit") = 0
                    End If
                Case "credit"
                    If Not drTranDet.Item("credit") = 0 Then
                        drTranDet.Item("debit") = 0
                    End If
            End Select

            ' For a line tied to a check, UpdateChecksSearch runs with that idcheck in both
            ' branches. A credit of zero or less also unlinks the check by nulling idcheck and
            ' check_in. RefreshTotals is called here only for lines without idcheck.
            If Not IsDBNull(drTranDet.Item("idcheck")) Then
                Dim idcheck As String = Nothing
                idcheck = drTranDet.Item("idcheck")
                If Not idcheck Is Nothing Then
                    Dim Credit As Double = drTranDet.Item("credit")
                    If Credit > 0 Then
                        UpdateChecksSearch(idcheck)
                    Else
                        UpdateChecksSearch(idcheck)
                        drTranDet.Item("idcheck") = DBNull.Value
                        drTranDet.Item("check_in") = DBNull.Value
                    End If
                End If
            Else
                RefreshTotals()
            End If
            '---MODIFICATION END---

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while a cell is being edited, so moving across cells without typing does not
    ''' trigger the blank checks.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try
            Dim cell As DataGridViewCell = dgvTranDet.Item(e.ColumnIndex, e.RowIndex)

            If cell.IsInEditMode Then
                Dim CurrentRowIdTrandet As Integer = 0

                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    CurrentRowIdTrandet = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")
                End If

                ' Trim makes input of only spaces count as empty. Setting e.Cancel keeps the user
                ' in the cell, so a zero amount must be typed as 0 rather than left blank.
                Dim newvalue As String = Trim(cell.EditedFormattedValue)
                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If newvalue = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    Case "credit"
                        If newvalue = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                End Select

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the selected cell. The code and name columns open the same
    ''' picker, and the empty-table exit keeps CurrentRow from being used on an empty grid.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(sender As Object, e As EventArgs) Handles dgvTranDet.DoubleClick
        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If

        Dim row As DataGridViewRow = dgvTranDet.CurrentRow

        If row.Cells("doc_num_ar").Selected Then
            UpdateAccountReference()
        ElseIf row.Cells("doc_num_loan").Selected Then
            UpdateLoanReference()
        ElseIf row.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf row.Cells("account_name").Selected = True Then
            UpdateClient()
        ElseIf row.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf row.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf row.Cells("check_in").Selected = True Then
            UpdateChecks()
        End If
    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox editor across cells, so the decimal-only key filter is removed
    ''' every time and added back only for debit or credit. Without the removal, handlers would pile
    ''' up and carry over to text columns.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim dgvtxtbox As TextBox

            With dgvTranDet
                dgvtxtbox = e.Control

                RemoveHandler dgvtxtbox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected Or .CurrentRow.Cells("credit").Selected Then
                    AddHandler dgvtxtbox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Enter uses the same cell routing as a double-click. Suppressing the key stops the grid from
    ''' also moving to the next row.
    ''' </summary>
    Private Sub dgvTranDet_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim row As DataGridViewRow = dgvTranDet.CurrentRow
                If row.Cells("doc_num_ar").Selected Then
                    UpdateAccountReference()
                ElseIf row.Cells("doc_num_loan").Selected Then
                    UpdateLoanReference()
                ElseIf row.Cells("client_code").Selected = True Then
                    UpdateClient()
                ElseIf row.Cells("account_name").Selected = True Then
                    UpdateClient()
                ElseIf row.Cells("gl4_code").Selected = True Then
                    UpdateGL()
                ElseIf row.Cells("gl4_name").Selected = True Then
                    UpdateGL()
                ElseIf row.Cells("check_in").Selected = True Then
                    UpdateChecks()
                End If
                e.SuppressKeyPress = True
            Case Keys.Add
            Case Keys.Down
                ' Down on the last line adds a new one. With 3 lines and Position 2, Count 3
                ' equals 2 + 1, so AddTrandetItem runs.
                If myBindingSourceTranDet.Count = myBindingSourceTranDet.Position + 1 Then
                    AddTrandetItem()
                End If
            Case Keys.Up
                If dgvTranDet.RowCount <= 0 Then
                    Exit Sub
                End If
                ' Up on the last line removes it only if it was never saved (idtrandet is DBNull),
                ' so the arrow keys grow and shrink a trailing blank line without deleting stored
                ' ones.
                Dim lastrow As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1

                If lastrow = myBindingSourceTranDet.Position Then
                    If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                        myBindingSourceTranDet.RemoveCurrent()
                        'make sure that this will not cause changes. Suppress the key press so that the hangup sound will not occur and will not cause cell value changed event
                        e.SuppressKeyPress = True
                        dgvTranDet.Refresh()
                    End If
                End If
            ' F10 opens the loan reference lookup whatever cell is selected.
            Case Keys.F10
                UpdateLoanReference()
        End Select
    End Sub

    ''' <summary>
    ''' Offers to save before a reload. SaveFailed is set only when the user chose Yes and
    ''' SaveDataTable returned False. Without rights, or on a posted document, it returns with
    ''' SaveFailed False, so callers go ahead and reload.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            SaveFailed = False
            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            ' EndEdit on every binding source pushes edits still open in the grids into the
            ' DataSets, so HasChanges sees them.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges() Or
                myDataSetTran.HasChanges() Or
                myDataSetTranDet.HasChanges() Or
                myDataSetCheck.HasChanges() Then

                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = vbYes Then

                    SaveFailed = Not SaveDataTable()
                End If
            End If
        Catch ex As Exception
            ' Like matches the word anywhere in the message, so any error text containing Column
            ' is shown as the empty-columns notice, and the same holds for Duplicate and Out of
            ' range.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current detail line from the database immediately. The confirmation box defaults
    ''' to No.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If (gbAdminStatus = False) And (AddRight = False) Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count() = 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Me.Text) = vbYes Then
                Dim idcheck As String = ""

                ' idcheck is read before RemoveCurrent because afterwards the position no longer
                ' points at the deleted line.
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' A line tied to a check also updates that check through UpdateChecksSearch, and
                ' the check table is saved right away, so both deletes take effect together and do
                ' not wait for Save.
                If idcheck <> "" Then
                    UpdateChecksSearch(idcheck)
                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))
                End If

                RefreshTotals()

                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
