' Sets up and drives a client verification window built from several data grids on the tabs of
' TabControl1. The constructor applies shared grid styling to nine grids and builds, in code, the
' columns of the accounts grid and its detail grid. The columns are bound by field name to data
' loaded elsewhere. On Load the form reads the user's rights, visits its tabs, docks the grids,
' loads the privacy settings from project variables (storing defaults when a variable is absent)
' and disables printing on plan "B". The MDI parent's status label reports progress throughout.
' KeyDown maps keyboard shortcuts to buttons, and several of them depend on which tab is selected.
Partial Public Class frmClientVerification6
    Inherits System.Windows.Forms.Form

    Friend WithEvents idgl4_loan As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Closes only this form; its FormClosing and FormClosed events run as usual.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The status text is set and drawn before InitializeComponent, so the user sees progress while
    ''' the designer-built controls are created.
    ''' </summary>
    Public Sub New()
        ' DoEvents pumps pending window messages so the new status text is painted now rather than
        ' after the constructor finishes.
        MDIParent1.StatusInitial.Text = "Initializing..." : Application.DoEvents()
        InitializeComponent()
        ' The grid fields are Nothing until InitializeComponent has run, so these styling calls
        ' must stay after it.
        Call Set_DataGridview_Properties5(DataGridViewAccounts)
        Call Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        Call Set_DataGridview_Properties5(DataGridViewLoanHistory)
        Call Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)
        Call Set_DataGridview_Properties5(DataGridViewBeneficiary)
        Call Set_DataGridview_Properties5(DataGridViewLoans)
        Call Set_DataGridview_Properties5(DataGridViewLoansDetails)
        Call Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        Call Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)

        'ACCOUNTS
        With Me.DataGridViewAccounts
            ' Each DataPropertyName must match a field name in the data later bound to this grid,
            ' or the column stays empty. Name is the key code uses to reach cells, as in
            ' Cells("idaccount_register"). The hidden id column keeps each row's key on hand
            ' without showing it.
            Dim column_idaccount_register = New DataGridViewTextBoxColumn
            With column_idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            ' The column is read-only and not sortable, so the row order stays as the data source
            ' supplies it. The account columns below follow the same pattern.
            Dim column_doc_num = New DataGridViewTextBoxColumn
            With column_doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            Dim column_short_name = New DataGridViewTextBoxColumn
            With column_short_name
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            Dim column_gl4_code = New DataGridViewTextBoxColumn
            With column_gl4_code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' While the column is hidden its width has no effect. The value is still held in every
            ' row for code that reads it.
            Dim column_idgl4 = New DataGridViewTextBoxColumn
            With column_idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With

            ' A check box column shows a Boolean closed flag as a tick, and ReadOnly keeps the
            ' user from toggling it.
            Dim column_closed = New System.Windows.Forms.DataGridViewCheckBoxColumn
            With column_closed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .FlatStyle = FlatStyle.Standard
                .ReadOnly = True
            End With

            ' The debit value rides along in each account row but is not displayed in this grid.
            Dim column_debit = New DataGridViewTextBoxColumn
            With column_debit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With


            'Add the collection of columns to the DataGridView.
            .Columns.Add(column_idaccount_register)
            ' The order of these Add calls is the left-to-right display order and sets each
            ' column's Index.
            .Columns.Add(column_doc_num)
            .Columns.Add(column_short_name)
            .Columns.Add(column_gl4_code)
            .Columns.Add(column_idgl4)
            .Columns.Add(column_closed)
            .Columns.Add(column_debit)
        End With

        ' The detail grid shows one line per entry for the selected account. Its doc_num column
        ' shares a name with the one in the accounts grid, but the two live in separate grids.
        With Me.DataGridViewAccountsDetails
            Dim column_idtrandet = New DataGridViewTextBoxColumn
            With column_idtrandet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With

            Dim column_doc_date = New DataGridViewTextBoxColumn
            With column_doc_date
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' The format applies only when the bound value is a date, showing the month
                ' abbreviation, the day and a two-digit year; text values are shown as they are.
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim column_doc_type = New DataGridViewTextBoxColumn
            With column_doc_type
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim column_doc_num = New DataGridViewTextBoxColumn
            With column_doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim column_debit = New DataGridViewTextBoxColumn
            With column_debit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' N2 shows two decimals with group separators, so 1234.5 displays as 1,234.50
                ' under a culture that uses commas. The same applies to the credit, interest and
                ' balance columns.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim column_credit = New DataGridViewTextBoxColumn
            With column_credit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim column_interest = New DataGridViewTextBoxColumn
            With column_interest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim column_balance = New DataGridViewTextBoxColumn
            With column_balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' The Chk column is left-aligned and unformatted, unlike the amount columns.
            Dim column_check_in = New DataGridViewTextBoxColumn
            With column_check_in
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With


            'Add the collection of columns to the DataGridView.
            .Columns.Add(column_idtrandet)
            .Columns.Add(column_doc_date)
            .Columns.Add(column_doc_type)
            .Columns.Add(column_doc_num)
            .Columns.Add(column_debit)
            .Columns.Add(column_credit)
            .Columns.Add(column_interest)
            .Columns.Add(column_balance)
            .Columns.Add(column_check_in)

        End With
    End Sub

    ''' <summary>
    ''' For these shortcuts to fire while a child control has focus, the form's KeyPreview must be
    ''' true. Each If is tested in turn, so one key press can trigger more than one block.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The plain L test ignores modifiers, so Ctrl+L also passes here. On tab 2, Ctrl+L first
        ' focuses TextBoxLineNumberLoans, and then the Ctrl+L test further down moves focus to
        ' TextBoxLineNumber.
        If e.KeyCode = Keys.L Then
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If
        ' Divide is the numeric keypad slash. Both it and Enter run the search on any tab.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If
        If e.KeyCode = Keys.Enter Then
            ButtonSearch.PerformClick()
        End If
        ' SelectedIndex is the position in TabControl1.TabPages, so reordering the tab pages
        ' changes which button F8 clicks. F8 on index 4 prints custom; on index 1 it prints the
        ' custom loan passbook.
        If e.KeyCode = Keys.F8 Then
            If TabControl1.SelectedIndex = 4 Then
                ButtonPrintCustom.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ButtonPassbookLoanCustom.PerformClick()
            End If
        End If
        ' F9 runs the interest computation, but only while the tab at index 1 is selected.
        If e.KeyCode = Keys.F9 Then
            If TabControl1.SelectedIndex = 1 Then
                ButtonInterestComputation.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TextBoxLineNumber.Focus()
        End If
        ' Modifiers must equal exactly Control, so Ctrl+Shift+P does not match. Ctrl+P prints on
        ' any tab.
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            ButtonPrint.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Load runs after the constructor, once the grids and their columns exist, and fills shared
    ''' settings that other code on the form reads.
    ''' </summary>
    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' AddRight and privacy_Right are set from GetAddRight for the current user and the named
        ' right. They are declared outside this class, so other code may also read them.
        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")

        ' Each assignment makes one page visible in turn, which lets WinForms create that page's
        ' controls. The last one, TabPageLoanCurrent, stays selected when the form opens.
        TabControl1.SelectedTab = TabPageLoanHistory
        TabControl1.SelectedTab = TabPageAccounts
        TabControl1.SelectedTab = TabPageGeneral
        TabControl1.SelectedTab = TabPageDebitAccounts
        TabControl1.SelectedTab = TabPageLoanCurrent

        DataGridViewLoans.Dock = DockStyle.Fill
        DataGridViewLoansDetails.Dock = DockStyle.Fill
        DataGridViewLoanHistory.Dock = DockStyle.Fill
        DataGridViewLoanHistoryDetail.Dock = DockStyle.Fill
        DataGridViewAccounts.Dock = DockStyle.Fill
        DataGridViewAccountsDetails.Dock = DockStyle.Fill
        DataGridViewDebitAccounts.Dock = DockStyle.Fill
        DataGridViewDebitAccountsDetails.Dock = DockStyle.Fill

        ' This only affects columns present at load time, including any built by the designer or
        ' by Set_DataGridview_Properties5. Columns added later keep their own sort mode.
        For Each col As DataGridViewColumn In DataGridViewLoansDetails.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Each setting below follows one pattern: read the project variable and convert it if
        ' present. If it is absent, store a default and set the field. If that save fails, a
        ' message is shown and the field keeps its previous value. For example, a missing
        ' project_privacy_account_check is stored as "False" and privacy_account_check becomes
        ' False.
        Dim Project_Variable_Value As String
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_check")
        ' In VB, comparing a String to Nothing with = is also true for an empty string, so a
        ' variable stored as "" is treated as missing and overwritten with the default.
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_check", "False")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_check = False
            End If
        Else
            ' CBool accepts "True" and "False" and also numeric text, where any nonzero value
            ' gives True. Any other text throws an InvalidCastException here.
            privacy_account_check = CBool(Project_Variable_Value)
        End If
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_amount")
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_amount", "0")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount = 0
            End If
        Else
            ' The stored text is assigned directly, relying on implicit conversion to whatever
            ' type privacy_account_amount has. Text that cannot convert to that type throws at
            ' this point.
            privacy_account_amount = Project_Variable_Value
        End If
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_amount2")
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_amount2", "0")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount2 = 0
            End If
        Else
            privacy_account_amount2 = Project_Variable_Value
        End If
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_amount3")
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_amount3", "0")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount3 = 0
            End If
        Else
            privacy_account_amount3 = Project_Variable_Value
        End If
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_1")
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_1", "0")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                ' The stored default is "0", yet the field is set to Nothing. So on the first load
                ' the field holds Nothing, and on later loads it holds the text "0" read back.
                privacy_account_1 = Nothing
            End If
        Else
            privacy_account_1 = Project_Variable_Value
        End If
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_2")
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_2", "0")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_2 = Nothing
            End If
        Else
            privacy_account_2 = Project_Variable_Value
        End If
        Project_Variable_Value = Nothing
        Project_Variable_Value = GetVariableValues("project_privacy_account_3")
        If Project_Variable_Value = Nothing Then
            Dim ret As Boolean
            ret = SetVariableValues("project_privacy_account_3", "0")
            If ret = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_3 = Nothing
            End If
        Else
            privacy_account_3 = Project_Variable_Value
        End If


        ' Plan "B" disables six printing buttons. Their shortcuts call PerformClick, which does
        ' nothing on a disabled button, so F8 and the custom prints are blocked as well.
        If gsSubscription_Plan = "B" Then
            ButtonPassbookLoanCustom.Enabled = False
            ButtonPassbookLoanCustom2.Enabled = False
            ButtonPrintCustom.Enabled = False
            ButtonPrintLedger.Enabled = False
            ButtonPrintLedgerLoan.Enabled = False
            ButtonPrintLedgerLoan2.Enabled = False
        End If

        MDIParent1.StatusInitial.Text = "Registering..." : Application.DoEvents()
        ' V4_Alert_Net is called with the label "VERIFICATION 4" while the status shows
        ' "Registering...". The DoEvents after it lets the screen repaint before the final status.
        Call V4_Alert_Net("VERIFICATION 4")
        Application.DoEvents()

        MDIParent1.StatusInitial.Text = "Ready" : Application.DoEvents()
        ' The cursor is set back to Default after loading finishes.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub


End Class
