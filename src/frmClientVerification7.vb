' Sets up a client verification screen that shows a client's accounts, account transactions,
' loans, loan history, beneficiaries and debit accounts in tabbed grids. The constructor shows a
' status message, applies one shared property routine to nine grids and builds bound columns for
' the two account grids. Field initializers create an adapter, DataSet and BindingSource per data
' area, lookup DataSets, and every helper form, before the constructor body runs. The Load handler
' then reads the user's rights, visits each tab, docks the grids, loads or seeds the privacy
' settings, disables printing under plan "B" and sets the status to Ready. KeyDown maps keys to
' buttons, some only on a given tab.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmClientVerification7
    Inherits System.Windows.Forms.Form

    Friend WithEvents interest_type As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Close the form
        Me.Close()
    End Sub

    Public Sub New()
        'show the loading status
        MDIParent1.StatusInitial.Text = "Initializing..."
        ' Pumps pending window messages so the status label can repaint before the slower
        ' InitializeComponent call blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        ' This call is required by the designer.
        InitializeComponent()

        'set the common properties of the grids
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccounts)
        ' Every grid gets the shared settings before any column is added here; only the accounts
        ' grid and the account details grid receive columns in this constructor.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoanHistory)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewBeneficiary)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoans)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoansDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)

        'add the columns of the accounts grid
        With DataGridViewAccounts
            ' Each column is bound through DataPropertyName to the result column of the same name,
            ' and its Name is the key for reading cells by name.
            Dim colIdAccountRegister As New DataGridViewTextBoxColumn
            Dim colDocNum As New DataGridViewTextBoxColumn
            Dim colShortName As New DataGridViewTextBoxColumn
            Dim colClosed As New DataGridViewCheckBoxColumn
            Dim colGl4Code As New DataGridViewTextBoxColumn
            Dim colIdGl4 As New DataGridViewTextBoxColumn
            Dim colDebit As New DataGridViewTextBoxColumn

            ' The record key stays hidden but remains in the row, so the selected account's id can
            ' still be read from it.
            With colIdAccountRegister
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            With colDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                ' NotSortable keeps rows in the order the data source supplies them, and the same
                ' setting is repeated on every visible column.
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            With colGl4Code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ' The width only matters if this column is ever made visible; while hidden it just
            ' carries the idgl4 value with each row.
            With colIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            ' A check box column shows the bound closed value as a ticked or empty box, and
            ' ReadOnly stops it being toggled in the grid.
            With colClosed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .FlatStyle = FlatStyle.Standard
                .ReadOnly = True
            End With
            With colDebit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With

            ' Display and index order follow the Add calls, not the declarations:
            ' idaccount_register 0, doc_num 1, short_name 2, gl4_code 3, idgl4 4, closed 5, debit
            ' 6. Hidden columns still take an index, and closed is added after gl4_code and idgl4
            ' even though it is declared before them.
            .Columns.Add(colIdAccountRegister)
            .Columns.Add(colDocNum)
            .Columns.Add(colShortName)
            .Columns.Add(colGl4Code)
            .Columns.Add(colIdGl4)
            .Columns.Add(colClosed)
            .Columns.Add(colDebit)
        End With

        'add the columns of the account details grid
        With DataGridViewAccountsDetails
            ' Columns for the transaction rows of the selected account; all are read-only and not
            ' sortable, and numbers are right-aligned.
            Dim colIdTranDet As New DataGridViewTextBoxColumn
            Dim colDocDate As New DataGridViewTextBoxColumn
            Dim colDocType As New DataGridViewTextBoxColumn
            Dim colDetailDocNum As New DataGridViewTextBoxColumn
            Dim colDetailDebit As New DataGridViewTextBoxColumn
            Dim colCredit As New DataGridViewTextBoxColumn
            Dim colInterest As New DataGridViewTextBoxColumn
            Dim colBalance As New DataGridViewTextBoxColumn
            Dim colCheckIn As New DataGridViewTextBoxColumn

            With colIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            With colDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' The pattern gives a three-letter month, a two-digit day and a two-digit year
                ' joined by hyphens, using the current culture's month names; it only takes effect
                ' when the bound value is a date type.
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetailDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                ' This grid also uses the name "doc_num", which causes no clash because column
                ' names only need to be unique within one grid.
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetailDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' N2 shows two decimals with group separators, so 1234.5 appears as "1,234.50"
                ' under a culture that uses commas for thousands; the format is only applied to
                ' numeric cell values.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ' Unlike the amount columns, check_in has no format or alignment, so its value is
            ' shown as stored and left-aligned by default.
            With colCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' Resulting index order: idtrandet 0, doc_date 1, doc_type 2, doc_num 3, debit 4,
            ' credit 5, interest 6, balance 7, check_in 8.
            .Columns.Add(colIdTranDet)
            .Columns.Add(colDocDate)
            .Columns.Add(colDocType)
            .Columns.Add(colDetailDocNum)
            .Columns.Add(colDetailDebit)
            .Columns.Add(colCredit)
            .Columns.Add(colInterest)
            .Columns.Add(colBalance)
            .Columns.Add(colCheckIn)
        End With
    End Sub

#Region "Initialize"
    ''' <summary>
    ''' Starts as Nothing and has no value until some later step assigns one.
    ''' </summary>
    Dim head_account_id As String = Nothing

    Dim myConnectionClient As MySqlConnection

    ''' <summary>
    ''' Each data area uses the same trio: an adapter to fill a DataSet and a BindingSource to bind
    ''' it to a grid or control.
    ''' </summary>
    Dim myAdapterClientSelect As New MySqlDataAdapter
    Dim myDataSetClientSelect As New DataSet
    Dim myBindingSourceClientSelect As New BindingSource

    Dim myAdapterClient As New MySqlDataAdapter
    Dim myDataSetClient As New DataSet
    Dim myBindingSourceClient As New BindingSource

    Dim myAdapterClientImage As New MySqlDataAdapter
    Dim myDataSetClientImage As New DataSet
    Dim myBindingSourceClientImage As New BindingSource

    Dim myAdapterBeneficiary As New MySqlDataAdapter
    Dim myDataSetBeneficiary As New DataSet
    Dim myBindingSourceBeneficiary As New BindingSource

    Dim myAdapterAccounts As New MySqlDataAdapter
    Dim myDataSetAccounts As New DataSet
    Dim myBindingSourceAccounts As New BindingSource

    Dim myAdapterDebitAccounts As New MySqlDataAdapter
    Dim myDataSetDebitAccounts As New DataSet
    Dim myBindingSourceDebitAccounts As New BindingSource

    Dim myAdapterAccountsDetails As New MySqlDataAdapter
    Dim myDataSetAccountsDetails As New DataSet
    Dim myBindingSourceAccountsDetails As New BindingSource

    Dim myAdapterDebitAccountsDetails As New MySqlDataAdapter
    Dim myDataSetDebitAccountsDetails As New DataSet
    Dim myBindingSourceDebitAccountsDetails As New BindingSource

    Dim myAdapterLoans As New MySqlDataAdapter
    Dim myDataSetLoans As New DataSet
    Dim myBindingSourceLoans As New BindingSource

    Dim myAdapterLoansDetails As New MySqlDataAdapter
    Dim myDataSetLoansDetails As New DataSet
    Dim myBindingSourceLoansDetails As New BindingSource

    Dim myAdapterLoansDetails2 As New MySqlDataAdapter
    Dim myDataSetLoansDetails2 As New DataSet
    Dim myBindingSourceLoansDetails2 As New BindingSource

    Dim myAdapterLoanHistory As New MySqlDataAdapter
    Dim myDataSetLoanHistory As New DataSet
    Dim myBindingSourceLoanHistory As New BindingSource

    Dim myAdapterLoanHistoryDetails As New MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails As New DataSet
    Dim myBindingSourceLoanHistoryDetails As New BindingSource

    Dim myAdapterLoanHistoryDetails2 As New MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails2 As New DataSet
    ''' <summary>
    ''' Unlike the other binding sources this one is declared without New, so it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Dim myBindingSourceLoanHistoryDetails2 As BindingSource

    ''' <summary>
    ''' These lookup DataSets have no adapters of their own here and start out empty.
    ''' </summary>
    Dim myDataSetClient_Category As New DataSet
    Dim myDataSetClient_Type As New DataSet
    Dim myDataSetGroup_Area As New DataSet
    Dim myDataSetCluster As New DataSet
    Dim myDataSetRank As New DataSet
    Dim myDataSetGender As New DataSet
    Dim myDataSetCivilStatus As New DataSet
    Dim myDataSetClientBranch As New DataSet
    Dim myDataSetCollector As New DataSet

    Dim myConnectionUser As MySqlConnection

    ''' <summary>
    ''' Starts False, so the form starts with no data marked as loaded.
    ''' </summary>
    Dim loaded_data As Boolean = False

    ''' <summary>
    ''' Both rights flags start False and are replaced in Load from GetAddRight.
    ''' </summary>
    Dim Add_Mode As Boolean = False
    Dim AddRight As Boolean = False
    Dim privacy_Right As Boolean = False

    ''' <summary>
    ''' These helper forms are built as field initializers, so each one is constructed every time
    ''' this form is, before InitializeComponent runs.
    ''' </summary>
    Dim fClientType As New frmClientType
    Dim fClientBranch As New frmClientBranch
    Dim fGroupArea As New frmGroupArea
    Dim fCluster As New frmCluster
    Dim fRank As New frmRank

    Dim fImageLargeDisplay As New frmImageLargeDisplay

    Dim fPassbookAccounts As New frmPrintingPassbookAccounts
    Dim fCustomPassbookAccounts As New frmPrintingCustomPassbookAccounts
    Dim fLedgerAccounts As New frmPrintingLedgerAccounts

    Dim fPassbookLoans As New frmPrintingPassbookLoans
    Dim fCustomPassbookLoans As New frmPrintingCustomPassbookLoans3
    Dim fCustomPassbookLoansHistory As New frmPrintingCustomPassbookLoans3h
    Dim fLedgerLoans As New frmPrintingLedgerLoans
    Dim fPrintingPassbookName As New frmPrintingCustomPassbookName
    Dim fPrintingPassbookLoanDetails As New frmPrintingCustomPassbookLoanDetails

    Dim fReportClientStatement As New frmReportClientStatement
    Dim fReportClientStatement3 As New frmReportClientStatement3
    Dim fReportClientStatement4 As New frmReportClientStatement4
    Dim fReportClientStatementCredit As New frmReportClientStatementCredit


    Dim fAmortization As New frmAmortization
    Dim fCoMaker As New frmCoMaker
    Dim fNotes As New frmNotes
    Dim fInterestComputation As New frmInterestComputation
    Dim fSelectClient As New frmSelectClient

    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Dim interest_code As String = ""

    ''' <summary>
    ''' Defaults that remain in effect when Load finds no stored value and cannot save one.
    ''' </summary>
    Dim privacy_account_check As Boolean = False
    Dim privacy_account_amount As Double = 0
    Dim privacy_account_1 As String = Nothing
    Dim privacy_account_amount2 As Double = 0
    Dim privacy_account_2 As String = Nothing
    Dim privacy_account_amount3 As Double = 0
    Dim privacy_account_3 As String = Nothing

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Handle the shortcut keys
        'move the focus to the line number boxes
        If e.KeyCode = Keys.L Then
            ' Tab index 1 focuses the line box and index 2 the loans line box; on other tabs L
            ' does nothing.
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If
        'set the slash key to do the search
        If e.KeyCode = Keys.Divide Then
            ' Keys.Divide is the numeric keypad slash, not the slash on the main keyboard.
            Me.ButtonSearch.PerformClick()
        End If
        'set the Return key to do the search
        If e.KeyCode = Keys.Return Then
            ' Return triggers the search no matter which control has focus when this handler
            ' receives the key.
            Me.ButtonSearch.PerformClick()
        End If
        'set the F8 key to print the custom passbook
        If e.KeyCode = Keys.F8 Then
            ' The same key runs a different button per tab: index 4 prints the custom accounts
            ' passbook and index 1 the custom loan passbook.
            If TabControl1.SelectedIndex = 4 Then
                Me.ButtonPrintCustom.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Me.ButtonPassbookLoanCustom.PerformClick()
            End If
        End If
        'set the F9 key to open the interest computation
        If e.KeyCode = Keys.F9 Then
            If TabControl1.SelectedIndex = 1 Then
                ' F9 opens the interest computation only while tab index 1 is selected.
                Me.ButtonInterestComputation.PerformClick()
            End If
        End If
        'set the ctrl L keys to access line number in edit
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            ' KeyCode ignores modifiers, so Ctrl+L also passes the first L test; on tab index 2
            ' focus goes first to the loans box and then moves here, ending on TextBoxLineNumber.
            TextBoxLineNumber.Focus()
        End If
        'set the ctrl P keys to print the account details
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+P works on every tab, unlike the F8 and F9 keys.
            Me.ButtonPrint.PerformClick()
        End If
    End Sub

    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both rights are looked up for the current user ID, one by the verifier right name and
        ' one by the privacy right name.
        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")

        'cycle through the tabs, ending on the current loans tab
        Me.TabControl1.SelectedTab = Me.TabPageLoanHistory
        ' Each selection shows that page and builds its controls, and the last selection decides
        ' the page shown when the form opens.
        Me.TabControl1.SelectedTab = Me.TabPageAccounts
        Me.TabControl1.SelectedTab = Me.TabPageGeneral
        Me.TabControl1.SelectedTab = Me.TabPageDebitAccounts
        Me.TabControl1.SelectedTab = Me.TabPageLoanCurrent
        ' Docking is applied after every tab has been visited, so each grid fills its page.
        DataGridViewLoans.Dock = DockStyle.Fill
        DataGridViewLoansDetails.Dock = DockStyle.Fill
        DataGridViewLoanHistory.Dock = DockStyle.Fill
        DataGridViewLoanHistoryDetail.Dock = DockStyle.Fill

        DataGridViewAccounts.Dock = DockStyle.Fill
        DataGridViewAccountsDetails.Dock = DockStyle.Fill
        DataGridViewDebitAccounts.Dock = DockStyle.Fill
        DataGridViewDebitAccountsDetails.Dock = DockStyle.Fill

        ' Runs over whatever columns the loan details grid already has at load time and makes each
        ' one non-sortable.
        For Each dc As DataGridViewColumn In DataGridViewLoansDetails.Columns
            dc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim privacy_account_check_value As String = Nothing
        Dim privacy_account_amount_value As String = Nothing
        Dim privacy_account_1_value As String = Nothing
        Dim privacy_account_amount2_value As String = Nothing
        Dim privacy_account_2_value As String = Nothing
        Dim privacy_account_amount3_value As String = Nothing
        Dim privacy_account_3_value As String = Nothing

        ' For strings, VB's = Nothing is also true for an empty string, so a missing or blank
        ' stored value takes the default branch, saves a default and keeps the field at that
        ' default.
        privacy_account_check_value = GetVariableValues("project_privacy_account_check")
        If privacy_account_check_value = Nothing Then
            If SetVariableValues("project_privacy_account_check", "False") = False Then
                ' If the save fails the user is warned and the field keeps its initializer value,
                ' which is the same default.
                MsgBox("Project variable save failed.")
            Else
                privacy_account_check = False
            End If
        Else
            ' A stored value that is not "True" or "False" (any case) makes TryParse fail and set
            ' the flag to False.
            Boolean.TryParse(privacy_account_check_value, privacy_account_check)
        End If

        privacy_account_amount_value = GetVariableValues("project_privacy_account_amount")
        If privacy_account_amount_value = Nothing Then
            If SetVariableValues("project_privacy_account_amount", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount = 0
            End If
        Else
            ' Implicit String-to-Double conversion uses the current culture, so "1500" becomes
            ' 1500; text that is not a number raises an InvalidCastException here.
            privacy_account_amount = privacy_account_amount_value
        End If

        privacy_account_amount2_value = GetVariableValues("project_privacy_account_amount2")
        If privacy_account_amount2_value = Nothing Then
            If SetVariableValues("project_privacy_account_amount2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount2 = 0
            End If
        Else
            ' Same seeding and conversion as the first amount, for the second threshold.
            privacy_account_amount2 = privacy_account_amount2_value
        End If

        privacy_account_amount3_value = GetVariableValues("project_privacy_account_amount3")
        If privacy_account_amount3_value = Nothing Then
            If SetVariableValues("project_privacy_account_amount3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount3 = 0
            End If
        Else
            ' Same seeding and conversion as the first amount, for the third threshold.
            privacy_account_amount3 = privacy_account_amount3_value
        End If

        privacy_account_1_value = GetVariableValues("project_privacy_account_1")
        If privacy_account_1_value = Nothing Then
            ' The stored default is "0" but the field is set to Nothing, so the first load leaves
            ' it Nothing and every later load reads "0" from storage.
            If SetVariableValues("project_privacy_account_1", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_1 = Nothing
            End If
        Else
            privacy_account_1 = privacy_account_1_value
        End If

        privacy_account_2_value = GetVariableValues("project_privacy_account_2")
        If privacy_account_2_value = Nothing Then
            If SetVariableValues("project_privacy_account_2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_2 = Nothing
            End If
        Else
            ' Same pattern as the first account: seed "0" if absent, otherwise take the stored
            ' text as is.
            privacy_account_2 = privacy_account_2_value
        End If

        privacy_account_3_value = GetVariableValues("project_privacy_account_3")
        If privacy_account_3_value = Nothing Then
            If SetVariableValues("project_privacy_account_3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_3 = Nothing
            End If
        Else
            ' Same pattern for the third account value.
            privacy_account_3 = privacy_account_3_value
        End If

        ' Under plan "B" all six custom passbook and ledger printing buttons are disabled; on
        ' other plans they keep their designer state.
        If gsSubscription_Plan = "B" Then
            ButtonPassbookLoanCustom.Enabled = False
            ButtonPassbookLoanCustom2.Enabled = False
            ButtonPrintCustom.Enabled = False
            ButtonPrintLedger.Enabled = False
            ButtonPrintLedgerLoan.Enabled = False
            ButtonPrintLedgerLoan2.Enabled = False
        End If

        ' Status text is set and messages pumped so each stage shows on the parent before the next
        ' call runs.
        MDIParent1.StatusInitial.Text = "Registering..."
        System.Windows.Forms.Application.DoEvents()

        ' Runs after rights and privacy settings are loaded and before the status becomes Ready.
        V4_Alert_Net("VERIFICATION 4")
        System.Windows.Forms.Application.DoEvents()

        MDIParent1.StatusInitial.Text = "Ready"
        System.Windows.Forms.Application.DoEvents()

        ' Sets the cursor back to the default as the last step of loading, whatever it was before.
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region
End Class
