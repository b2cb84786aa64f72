' Loads and edits one transaction document made of a header row, debit/credit detail lines,
' attached check rows and a single explanation text, each held in its own adapter, dataset and
' binding source. Changing the document number calls CheckforChanges to offer a save, then
' FillData_Tran; IDTran is read from the header row at the binding position and drives the detail,
' check and explanation fills. IDTran and SaveFailed are shared across handlers, and SaveFailed
' must be read right after CheckforChanges. Every edit path first requires gbAdminStatus Or
' AddRight and an unchecked CheckBoxPosted. Detail cells dispatch to picker routines by column
' name, and detail deletions go to the database at once.
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Imports Microsoft.Reporting.WinForms

Partial Public Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

#Region "DataTable"

    ''' <summary>
    ''' Code below reads Tables(0) of these datasets directly, so it assumes a fill has already
    ''' created that table.
    ''' </summary>
    Friend WithEvents myAdapterTran As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetTran As New DataSet
    Friend WithEvents myBindingSourceTran As New BindingSource

    Friend WithEvents myAdapterOtherCash As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetOtherCash As New DataSet
    Friend WithEvents myBindingSourceOtherCash As New BindingSource

    ''' <summary>
    ''' Detail lines shown in dgvTranDet; a row deleted through the toolbar button is written to the
    ''' database immediately by this adapter.
    ''' </summary>
    Friend WithEvents myAdapterTranDet As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetTranDet As New DataSet
    Friend WithEvents myBindingSourceTranDet As New BindingSource

    ''' <summary>
    ''' Check rows shown in dgvCheck; they are written again after a detail line linked to a check
    ''' is deleted.
    ''' </summary>
    Friend WithEvents myAdapterCheck As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetCheck As New DataSet
    Friend WithEvents myBindingSourceCheck As New BindingSource

    ''' <summary>
    ''' Explanation rows; btnAddExp_Click deletes the current one and adds a fresh row only when the
    ''' table ends up empty.
    ''' </summary>
    Friend WithEvents myAdapterExp As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetExp As New DataSet
    Friend WithEvents myBindingSourceExp As New BindingSource

    Friend WithEvents myAdapterUsers As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetUsers As New DataSet
    Friend WithEvents myBindingSourceUsers As New BindingSource

    Friend WithEvents myAdapterDocNumUsed As New MySql.Data.MySqlClient.MySqlDataAdapter
    Friend WithEvents myDataSetDocNumUsed As New DataSet
    Friend WithEvents myBindingSourceDocNumUsed As New BindingSource

#End Region

    Dim DocType_ID As String = ModuleCashReceipt.doc_type_id_cr
    Dim CollectorID As Integer = 0
    Dim Client_INFO As New ModuleStructures.CLIENT_INFO
    ''' <summary>
    ''' Id of the header row at the binding position; 0 means no document is loaded, and
    ''' btnAddExp_Click exits on 0.
    ''' </summary>
    Dim IDTran As Integer = 0
    ' Set by CheckforChanges when the user chose to save and the save did not succeed.
    Private SaveFailed As Boolean = False

    ''' <summary>
    ''' Picker forms are created once with the form and reused on every call.
    ''' </summary>
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease
    Dim fSelectAccountRegister As New frmSelectAccountRegister

    Dim fSelectClient As New frmSelectClientNoClosed
    Dim fSelectGL As New frmSelectGL
    Dim fSelectBank As New frmSelectBank
    Dim fSelectBankBranch As New frmSelectBankBranch

    Dim fSelectDocumentUnused As New frmSelectDocumentUnused
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed


    Dim fSelectStartingNumber As New frmSelectStartingNumber
    Dim fSelectCollector As New frmSelectCollector
    Dim fCOHInterface As New frmCOHInterface

    Dim fPrintingCustomOR As New frmPrintingCustomOR
    Dim fPrintingSetupOR As New frmPrintingSetup

    Dim fItemExplanation As New frmItemExplanation

    ''' <summary>
    ''' Starts False, so when gbAdminStatus is also false every edit handler below exits early.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim Collector_Change As Boolean = False

    Dim audit_activity As String = ""
    Dim audit_str As String = ""

    Dim audit_doc_date As String = ""
    Dim audit_reference As String = ""
    Dim ChangeDate As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so dgvTranDet and dgvCheck exist before properties and
    ''' columns are applied to them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ModuleDatagridview2.Set_DataGridview_Properties5(dgvTranDet)
        ModuleDatagridview2.Set_DataGridview_Properties5(dgvCheck)

        Dim colAccountName, colBankName, colBranch, colCheckAmount As DataGridViewTextBoxColumn
        Dim colCheckDate As ModuleCalendarCell.CalendarColumn
        Dim colCheckNumber, colCheckType, colDateCleared, colDeposited, colIdBank, colIdBankBranch, colIdCheckIn, colIdClient, colIdTran, colPayee As DataGridViewTextBoxColumn

        ' Each Name is the key used by Cells("...") lookups; btnAddExp_Click reads bankname,
        ' branch and check_number by name, so renaming a column breaks those reads.
        With dgvCheck
            colIdCheckIn = New DataGridViewTextBoxColumn
            colIdTran = New DataGridViewTextBoxColumn
            colCheckNumber = New DataGridViewTextBoxColumn
            colCheckDate = New ModuleCalendarCell.CalendarColumn
            colCheckAmount = New DataGridViewTextBoxColumn
            colIdBank = New DataGridViewTextBoxColumn
            colIdBankBranch = New DataGridViewTextBoxColumn
            colIdClient = New DataGridViewTextBoxColumn
            colPayee = New DataGridViewTextBoxColumn
            colDateCleared = New DataGridViewTextBoxColumn
            colDeposited = New DataGridViewTextBoxColumn
            colBankName = New DataGridViewTextBoxColumn
            colBranch = New DataGridViewTextBoxColumn
            colCheckType = New DataGridViewTextBoxColumn
            colAccountName = New DataGridViewTextBoxColumn

            ' Id columns are hidden but kept so the bound row still carries its keys.
            With colIdCheckIn
                .DataPropertyName = "idcheck_in"
                .HeaderText = "idcheck_in"
                .Name = "idcheck_in"
                .Visible = False
            End With

            With colIdTran
                .DataPropertyName = "idtran"
                .HeaderText = "idtran"
                .Name = "idtran"
                .Visible = False
            End With

            With colCheckNumber
                .DataPropertyName = "check_number"
                .HeaderText = "Chk #"
                .Name = "check_number"
                .Width = 80
                .MaxInputLength = 16
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' Not marked ReadOnly, unlike the other visible check columns, so the date stays
            ' editable through the calendar cell.
            With colCheckDate
                .DataPropertyName = "check_date"
                .HeaderText = "Date"
                .Name = "check_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            With colCheckAmount
                .DataPropertyName = "check_amount"
                .HeaderText = "Amount"
                .Name = "check_amount"
                .Width = 100
                ' Shows two decimals with group separators, for example 1234.5 as 1,234.50 under a
                ' comma-grouping culture.
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            With colIdBank
                .DataPropertyName = "idbank"
                .HeaderText = "idbank"
                .Name = "idbank"
                .Visible = False
            End With

            With colIdBankBranch
                .DataPropertyName = "idbank_branch"
                .HeaderText = "idbank_branch"
                .Name = "idbank_branch"
                .Visible = False
            End With

            With colIdClient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With colPayee
                .DataPropertyName = "payee"
                .HeaderText = "Payee"
                .Name = "payee"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            With colDateCleared
                .DataPropertyName = "date_cleared"
                .HeaderText = "date_cleared"
                .Name = "date_cleared"
                .Visible = False
            End With

            With colDeposited
                .DataPropertyName = "deposited"
                .HeaderText = "deposited"
                .Name = "deposited"
                .Visible = False
            End With

            With colBankName
                .DataPropertyName = "bankname"
                .HeaderText = "Bank"
                .Name = "bankname"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            With colBranch
                .DataPropertyName = "branch"
                .HeaderText = "Branch"
                .Name = "branch"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            With colCheckType
                .DataPropertyName = "check_type"
                .HeaderText = "Type"
                .Name = "check_type"
                .Width = 50
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            With colAccountName
                .DataPropertyName = "account_name"
                .HeaderText = "Payor"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' Fill makes this column take whatever width the fixed-width columns leave.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            ' Add order, not creation order, sets the left-to-right layout; the hidden key columns
            ' go last.
            .Columns.Add(colCheckNumber)
            .Columns.Add(colCheckDate)
            .Columns.Add(colBankName)
            .Columns.Add(colBranch)
            .Columns.Add(colAccountName)
            .Columns.Add(colPayee)
            .Columns.Add(colCheckType)
            .Columns.Add(colCheckAmount)
            .Columns.Add(colIdCheckIn)
            .Columns.Add(colIdTran)
            .Columns.Add(colIdBank)
            .Columns.Add(colIdBankBranch)
            .Columns.Add(colIdClient)
            .Columns.Add(colDateCleared)
            .Columns.Add(colDeposited)
        End With

    End Sub

#Region "Functions/Procedure"

    ''' <summary>
    ''' Acts as a reset: an existing current explanation row is deleted and that deletion is written
    ''' to the database before a new row is considered. If other rows remain after the removal, only
    ''' focus moves; otherwise a placeholder row tied to IDTran is added and made editable.
    ''' </summary>
    Private Sub btnAddExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExp.Click

        Try

            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetExp.Tables(0).Rows.Count > 0 Then
                myBindingSourceExp.RemoveCurrent()

                myBindingSourceExp.EndEdit()
                myAdapterExp.Update(myDataSetExp.Tables(0))
            End If

            If myDataSetExp.Tables(0).Rows.Count = 0 Then

                Dim ROW As DataRow = myDataSetExp.Tables(0).NewRow
                ROW("idtran") = IDTran
                ROW("explanation") = "<Explanation>"

                myDataSetExp.Tables(0).Rows.Add(ROW)

                TextBoxExplanation.ReadOnly = False
                TextBoxExplanation.Focus()

                If dgvCheck.Rows.Count > 0 Then
                    ' Concatenating with "" turns a DBNull or Nothing cell into an empty string
                    ' instead of throwing.
                    Dim bankname As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
                    Dim branch As String = dgvCheck.Rows(0).Cells("branch").Value & ""

                    Dim check_number As String = dgvCheck.Rows(0).Cells("check_number").Value & ""

                    ' With bank "X", branch "Main" and check 123 in the first check row, the text
                    ' becomes "X-Main #123".
                    TextBoxExplanation.Text = bankname & "-" & branch & " #" & check_number
                End If

            Else
                TextBoxExplanation.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' ErrorMessage formats the failure; Finally returns focus to the detail grid whether the save
    ''' worked or not.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            If CheckBoxPosted.Checked = True Then Exit Sub
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            SaveDataTable()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            dgvTranDet.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' DoEvents lets the status text and wait cursor paint before the blocking loads start.
    ''' </summary>
    Private Sub RefreshData()
        Try
            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Users()
            FillData_OtherCash()
            FillData_Tran()

            ' Reset first so that, when the header table is empty, the child fills run with 0.
            IDTran = 0
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                ' The string from ToString is converted implicitly to Integer; the row at the
                ' binding position is used, not simply the first row.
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
            dgvTranDet.Focus()
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddNewDocument()
    End Sub
    ''' <summary>
    ''' Runs on every text change of the number box, each time offering to save, then reloading the
    ''' header and its children. If the user chose to save and it failed, the method returns before
    ''' loading, so the unsaved edits are not replaced.
    ''' </summary>
    Private Sub TextBoxDocNumID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDocNumID.TextChanged
        Try

            CheckforChanges()
            If SaveFailed = True Then Exit Sub

            MDIParent1.StatusInitial.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            FillData_Tran()
            If myDataSetTran.Tables(0).Rows.Count > 0 Then
                IDTran = myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position).Item("idtran").ToString
                FillData_TranDet(IDTran)

                FillData_Check(IDTran)
                FillData_Explanation(IDTran)
            Else
                ' With no matching header, the three child tables are emptied and IDTran is 0, so
                ' detail-level actions have nothing to attach to.
                IDTran = 0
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
        ' Unsaved edits are offered for saving first, as when switching documents; the reload would drop them.
        CheckforChanges()
        If SaveFailed = True Then Exit Sub
        RefreshData()
    End Sub
#End Region

#Region "Datagridview Events"

    ''' <summary>
    ''' Keeps debit and credit exclusive: entering 500 in debit sets credit to 0, while entering 0
    ''' leaves the other side untouched. A line linked to a check calls UpdateChecksSearch; when its
    ''' credit is not positive, the link fields are also cleared. RefreshTotals runs only on the
    ''' branch where the line has no check linked.
    ''' </summary>
    Private Sub dgvTranDet_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTranDet.CellEndEdit
        Try

            ' Indexing Rows by the binding position assumes the view and the table list rows in
            ' the same order.
            Dim ROW As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

            Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                Case "debit"
                    If Not ROW("debit") = 0 Then
                        ROW("credit") = 0
                    End If
                Case "credit"
                    If Not ROW("credit") = 0 Then
                        ROW("debit") = 0
                    End If
            End Select

            If Not IsDBNull(ROW("idcheck")) Then

                Dim checkid As String = Nothing
                checkid = ROW("idcheck")

                If Not checkid Is Nothing Then

                    Dim credit As Double = ROW("credit")

                    If credit > 0 Then
                        UpdateChecksSearch(checkid)
                    Else
                        UpdateChecksSearch(checkid)

                        ROW("idcheck") = DBNull.Value
                        ROW("check_in") = DBNull.Value
                    End If

                End If

            Else

                RefreshTotals()

            End If


            ROW = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only a cell in edit mode is checked; cancelling keeps the user in the cell until a value is
    ''' typed.
    ''' </summary>
    Private Sub dgvTranDet_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvTranDet.CellValidating
        Try

            Dim DGVCELL As DataGridViewCell = dgvTranDet(e.ColumnIndex, e.RowIndex)

            If DGVCELL.IsInEditMode Then
                Dim idtrandet As Integer = 0
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    idtrandet = CInt((myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")))
                End If

                ' Trim makes a cell of only spaces count as empty.
                Dim current_value As String = Trim(DGVCELL.EditedFormattedValue)

                Select Case dgvTranDet.Columns(e.ColumnIndex).Name
                    Case "debit"
                        If current_value = "" Then
                            MsgBox("Empty debit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If

                    Case "credit"
                        If current_value = "" Then
                            MsgBox("Empty credit not allowed.", MsgBoxStyle.Information, Text)
                            e.Cancel = True
                        End If
                End Select

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same column-to-routine mapping as the Enter key in dgvTranDet_KeyDown; client code and
    ''' account name both open the client picker, and both GL columns open the GL picker.
    ''' </summary>
    Private Sub dgvTranDet_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvTranDet.DoubleClick

        If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim ROW As DataGridViewRow = dgvTranDet.CurrentRow

        If ROW.Cells("doc_num_ar").Selected = True Then
            UpdateAccountReference()
        ElseIf ROW.Cells("doc_num_loan").Selected = True Then
            UpdateLoanReference()
        ElseIf ROW.Cells("client_code").Selected = True Then
            UpdateClient()
        ElseIf ROW.Cells("account_name").Selected = True Then
            UpdateClient()
        ElseIf ROW.Cells("gl4_code").Selected = True Then
            UpdateGL()
        ElseIf ROW.Cells("gl4_name").Selected = True Then
            UpdateGL()
        ElseIf ROW.Cells("check_in").Selected = True Then
            UpdateChecks()
        End If

        ROW = Nothing
    End Sub
    ''' <summary>
    ''' The grid reuses one TextBox editing control across cells, so the handler is removed first
    ''' and re-added only for debit and credit. Without the removal, handlers would pile up on each
    ''' edit and the number filter would stay attached to text columns.
    ''' </summary>
    Private Sub dgvTranDet_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTranDet.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            With dgvTranDet
                Dim tb As TextBox = CType(e.Control, TextBox)

                'add handler for keypress for decimal numbers
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("debit").Selected = True Or .CurrentRow.Cells("credit").Selected = True Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub
    Private Sub dgvTranDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvTranDet.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim ROW As DataGridViewRow = dgvTranDet.CurrentRow
                If ROW.Cells("doc_num_ar").Selected = True Then
                    UpdateAccountReference()
                ElseIf ROW.Cells("doc_num_loan").Selected = True Then
                    UpdateLoanReference()
                ElseIf ROW.Cells("client_code").Selected = True Then
                    UpdateClient()
                ElseIf ROW.Cells("account_name").Selected = True Then
                    UpdateClient()
                ElseIf ROW.Cells("gl4_code").Selected = True Then
                    UpdateGL()
                ElseIf ROW.Cells("gl4_name").Selected = True Then
                    UpdateGL()
                ElseIf ROW.Cells("check_in").Selected = True Then
                    UpdateChecks()
                End If
                ROW = Nothing
                ' Suppressing the key stops the grid from moving to the next row after the picker
                ' opens.
                e.SuppressKeyPress = True

            Case Keys.Add

            Case Keys.Down
                ' True only on the last row, for example position 2 of 3 rows, so Down past the
                ' end appends a new line.
                If myBindingSourceTranDet.Count = (myBindingSourceTranDet.Position + 1) Then
                    AddTrandetItem()
                End If

            Case Keys.Up
                If dgvTranDet.RowCount <= 0 Then Exit Sub

                ' Up on the last row drops it only if it has no idtrandet yet, so a never-saved
                ' blank line added by Down can be discarded.
                Dim rowidx As Integer = myDataSetTranDet.Tables(0).Rows.Count - 1
                If rowidx = myBindingSourceTranDet.Position Then
                    If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                        myBindingSourceTranDet.RemoveCurrent()
                        e.SuppressKeyPress = True
                        dgvTranDet.Refresh()
                    End If
                End If

            Case Keys.F10
                UpdateLoanReference()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Resets SaveFailed, then returns without asking when the user lacks rights or the document is
    ''' posted. EndEdit on all four sources commits pending grid edits into the datasets so that
    ''' HasChanges can see them. Answering No saves nothing and leaves SaveFailed False, so the
    ''' caller goes on and reloads.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            SaveFailed = False

            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If CheckBoxPosted.Checked = True Then Exit Sub

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Or myDataSetCheck.HasChanges = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    SaveDataTable()
                    ' Any change still pending after SaveDataTable is treated as a failed save.
                    SaveFailed = myDataSetExp.HasChanges Or myDataSetTran.HasChanges Or myDataSetTranDet.HasChanges Or myDataSetCheck.HasChanges
                End If
            End If

        Catch ex As Exception
            ' Like is a wildcard match on the message text and the tests run in order, so a
            ' message holding both "Column" and "Duplicate" gets the column message. An exception
            ' leaves SaveFailed at False.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The confirmation defaults to No. The deletion is written to the database immediately rather
    ''' than waiting for Save.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try

            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count = 0 Then Exit Sub

            Dim response As MsgBoxResult = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text)
            If response = MsgBoxResult.Yes Then

                ' The check id is read before RemoveCurrent because the row can no longer be read
                ' after removal.
                Dim idcheck As String = Nothing
                If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then
                    idcheck = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")
                End If

                myBindingSourceTranDet.RemoveCurrent()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' Only when the deleted line was linked to a check are the check rows refreshed
                ' through UpdateChecksSearch and written back.
                If Not idcheck Is Nothing Then
                    UpdateChecksSearch(idcheck)

                    myBindingSourceCheck.EndEdit()
                    myAdapterCheck.Update(myDataSetCheck.Tables(0))

                End If

                RefreshTotals()
                MsgBox("Delete successful.", MsgBoxStyle.Information, Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
