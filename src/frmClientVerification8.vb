' Shows one client's record across tabs for general data, savings accounts, debit accounts,
' current loans and loan history, each grid fed by its own MySQL adapter, dataset and binding
' source held as form fields. The constructor runs the shared grid setup on nine grids and builds
' the accounts and account-detail columns in code. Load then reads the user's rights, selects each
' tab once, docks the grids, loads the privacy-account settings from project variables (saving
' defaults when absent), and disables custom printing on plan "B". KeyDown maps keys to buttons
' according to the selected tab.
Imports MySql.Data.MySqlClient


Partial Public Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    Friend WithEvents idtrandet_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxIRBalance As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Closes only this form; the helper forms created as fields further down are not closed here.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Dim head_account_id As String = Nothing
    ''' <summary>
    ''' Each data area gets its own adapter, dataset and binding source, so filling or rebinding one
    ''' grid leaves the others untouched; all are created with the form and live as long as it does.
    ''' </summary>
    Dim myAdapterClientSelect As New MySqlDataAdapter
    Dim myDataSetClientSelect As New DataSet
    Dim myBindingSourceClientSelect As New BindingSource

    ' Header data
    Dim myAdapterClient As New MySqlDataAdapter
    Dim myDataSetClient As New DataSet
    Dim myBindingSourceClient As New BindingSource

    ' Header image
    Dim myAdapterClientImage As New MySqlDataAdapter
    Dim myDataSetClientImage As New DataSet
    Dim myBindingSourceClientImage As New BindingSource

    ' Beneficiary
    Dim myAdapterBeneficiary As New MySqlDataAdapter
    Dim myDataSetBeneficiary As New DataSet
    Dim myBindingSourceBeneficiary As New BindingSource

    ' Accounts
    Dim myAdapterAccounts As New MySqlDataAdapter
    Dim myDataSetAccounts As New DataSet
    Dim myBindingSourceAccounts As New BindingSource

    ' DebitAccounts
    Dim myAdapterDebitAccounts As New MySqlDataAdapter
    Dim myDataSetDebitAccounts As New DataSet
    Dim myBindingSourceDebitAccounts As New BindingSource

    ' Accounts Detail
    Dim myAdapterAccountsDetails As New MySqlDataAdapter
    Dim myDataSetAccountsDetails As New DataSet
    Dim myBindingSourceAccountsDetails As New BindingSource

    ' DebitAccounts Detail
    Dim myAdapterDebitAccountsDetails As New MySqlDataAdapter
    Dim myDataSetDebitAccountsDetails As New DataSet
    Dim myBindingSourceDebitAccountsDetails As New BindingSource

    ' Loans
    Dim myAdapterLoans As New MySqlDataAdapter
    Dim myDataSetLoans As New DataSet
    Dim myBindingSourceLoans As New BindingSource

    ' Loans Detail
    Dim myAdapterLoansDetails As New MySqlDataAdapter
    Dim myDataSetLoansDetails As New DataSet
    Dim myBindingSourceLoansDetails As New BindingSource
    ''' <summary>
    ''' A second adapter, dataset and binding source for loan details, so a second result set can be
    ''' held beside the first without overwriting it.
    ''' </summary>
    Dim myAdapterLoansDetails2 As New MySqlDataAdapter
    Dim myDataSetLoansDetails2 As New DataSet
    Dim myBindingSourceLoansDetails2 As New BindingSource

    ' LoanHistory
    Dim myAdapterLoanHistory As New MySqlDataAdapter
    Dim myDataSetLoanHistory As New DataSet
    Dim myBindingSourceLoanHistory As New BindingSource

    ' Loan History Detail
    Dim myAdapterLoanHistoryDetails As New MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails As New DataSet
    Dim myBindingSourceLoanHistoryDetails As New BindingSource
    ''' <summary>
    ''' This second loan-history detail pair has an adapter and dataset but no binding source of its
    ''' own.
    ''' </summary>
    Dim myAdapterLoanHistoryDetails2 As New MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails2 As New DataSet

    ' Lookup 
    Dim myDataSetClient_Category As New DataSet
    Dim myDataSetClient_Type As New DataSet
    Dim myDataSetGroup_Area As New DataSet
    Dim myDataSetCluster As New DataSet
    Dim myDataSetRank As New DataSet
    Dim myDataSetGender As New DataSet
    Dim myDataSetCivilStatus As New DataSet
    Dim myDataSetClientBranch As New DataSet
    Dim myDataSetCollector As New DataSet

    Dim loaded_data As Boolean = False
    Dim Add_Mode As Boolean = False
    ''' <summary>
    ''' AddRight and privacy_Right stay False until frmClient_Load sets them from GetAddRight for
    ''' the current user.
    ''' </summary>
    Dim AddRight As Boolean = False
    Dim privacy_Right As Boolean = False

    ''' <summary>
    ''' Every helper, printing and report form is constructed once, together with this form, and
    ''' reused for the form's lifetime rather than created at each use.
    ''' </summary>
    Dim fClientType As New frmClientType
    Dim fClientBranch As New frmClientBranch
    Dim fGroupArea As New frmGroupArea
    Dim fCluster As New frmCluster
    Dim fRank As New frmRank
    Dim fImageLargeDisplay As New frmImageLargeDisplay
    Dim fPassbookAccounts As New frmPrintingPassbookAccounts
    Dim fCustomPassbookAccounts As New frmPrintingCustomPassbookAccounts2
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

    Dim interest_code As String = ""
    ''' <summary>
    ''' Privacy-account settings are filled in frmClient_Load from project variables; until then
    ''' they keep these defaults of False, 0 and Nothing.
    ''' </summary>
    Dim privacy_account_check As Boolean = False
    Dim privacy_account_amount As Double = 0
    Dim privacy_account_1 As String = Nothing
    Dim privacy_account_amount2 As Double = 0
    Dim privacy_account_2 As String = Nothing
    Dim privacy_account_amount3 As Double = 0
    Dim privacy_account_3 As String = Nothing

    ''' <summary>
    ''' The status text is set and DoEvents is called before InitializeComponent so the MDI parent's
    ''' status bar repaints with the message while the form is being built.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        MDIParent1.StatusInitial.Text = "Initializing..."
        Application.DoEvents()

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Set_DataGridview_Properties5(DataGridViewAccounts)
        ' Set_DataGridview_Properties5 runs on each grid before any columns are added to it below.
        Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        Set_DataGridview_Properties5(DataGridViewLoanHistory)
        Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)

        Set_DataGridview_Properties5(DataGridViewBeneficiary)
        Set_DataGridview_Properties5(DataGridViewLoans)
        Set_DataGridview_Properties5(DataGridViewLoansDetails)

        Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)


        ' Create a DataGridView textox columns and add them to DataGridView1.
        With DataGridViewAccounts
            Dim DataGridViewTextBoxColumn1 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn2 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn3 As New DataGridViewTextBoxColumn

            ' Create Checkbox column
            Dim DataGridViewCheckBoxColumnClosed As New DataGridViewCheckBoxColumn

            Dim DataGridViewTextBoxColumn4 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn5 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn6 As New DataGridViewTextBoxColumn

            With DataGridViewTextBoxColumn1

                ' Hidden key column, so the register id travels with each row without being shown.
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False

            End With

            With DataGridViewTextBoxColumn2

                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True

            End With

            With DataGridViewTextBoxColumn3

                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True

            End With

            With DataGridViewTextBoxColumn4

                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True

            End With

            With DataGridViewTextBoxColumn5

                ' Hidden, so the width of 150 has no visible effect unless the column is later
                ' made visible.
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False

            End With


            ' Check box column bound to "closed", so that field must hold a value the check box
            ' can show as checked or unchecked; ReadOnly keeps users from toggling it.
            With DataGridViewCheckBoxColumnClosed

                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .FlatStyle = Windows.Forms.FlatStyle.Standard
                .ReadOnly = True

            End With

            With DataGridViewTextBoxColumn6

                ' Hidden debit flag kept on each account row.
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False

            End With


            ' The add order, not the declaration order, sets the column order: with the two hidden
            ' columns skipped, the visible sequence is Reference, Account, Code, Closed.
            .Columns.Add(DataGridViewTextBoxColumn1)
            .Columns.Add(DataGridViewTextBoxColumn2)
            .Columns.Add(DataGridViewTextBoxColumn3)
            .Columns.Add(DataGridViewTextBoxColumn4)
            .Columns.Add(DataGridViewTextBoxColumn5)
            .Columns.Add(DataGridViewCheckBoxColumnClosed)
            .Columns.Add(DataGridViewTextBoxColumn6)


        End With

        ' Transaction lines of the selected account, with date, reference type and number, amounts
        ' and running balance.
        With DataGridViewAccountsDetails
            Dim DataGridViewTextBoxColumn1 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn2 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn3 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn4 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn5 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn6 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn7 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn8 As New DataGridViewTextBoxColumn
            Dim DataGridViewTextBoxColumn9 As New DataGridViewTextBoxColumn


            With DataGridViewTextBoxColumn1

                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False

            End With

            With DataGridViewTextBoxColumn2

                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' Shows a three-letter month, two-digit day and two-digit year, separated by
                ' hyphens; a format string applies only when the cell holds a DateTime.
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With DataGridViewTextBoxColumn3

                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With DataGridViewTextBoxColumn4

                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With DataGridViewTextBoxColumn5

                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                ' "N2" shows two decimals with group separators, so 1234.5 appears as 1,234.50
                ' under a culture that uses commas for grouping.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With DataGridViewTextBoxColumn6

                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn7

                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn8

                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With DataGridViewTextBoxColumn9

                ' Narrow text column with no format, so the check_in value is shown as it comes.
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40

                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True

            End With

            ' Columns are added in declaration order, so the hidden idtrandet comes first and Chk
            ' comes last.
            .Columns.Add(DataGridViewTextBoxColumn1)
            .Columns.Add(DataGridViewTextBoxColumn2)
            .Columns.Add(DataGridViewTextBoxColumn3)
            .Columns.Add(DataGridViewTextBoxColumn4)
            .Columns.Add(DataGridViewTextBoxColumn5)
            .Columns.Add(DataGridViewTextBoxColumn6)
            .Columns.Add(DataGridViewTextBoxColumn7)

            .Columns.Add(DataGridViewTextBoxColumn8)
            .Columns.Add(DataGridViewTextBoxColumn9)

        End With

    End Sub


    ''' <summary>
    ''' Each key is checked in its own If block, not ElseIf, so one key press can fire more than one
    ''' action. For example, Ctrl+L on tab index 2 first focuses TextBoxLineNumberLoans in the
    ''' Keys.L block, then the Ctrl block focuses TextBoxLineNumber, so focus ends there.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The KeyCode match does not check modifiers, so L with or without Ctrl or Shift goes to
        ' the line-number box of the accounts or loans tab.
        If e.KeyCode = Keys.L Then
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If

        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

        ' Enter runs the search as well as "/" on the numeric keypad.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ButtonSearch.PerformClick()
        End If

        If e.KeyCode = Keys.F8 Then
            ' F8 on tab index 4 prints custom, but on tab index 1 it prints the custom loan
            ' passbook; on other tabs F8 does nothing.
            If TabControl1.SelectedIndex = 4 Then
                ButtonPrintCustom.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ButtonPassbookLoanCustom.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.F9 Then
            ' F9 runs the interest computation only on tab index 1.
            If TabControl1.SelectedIndex = 1 Then
                ButtonInterestComputation.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TextBoxLineNumber.Focus()
        End If

        ' Ctrl+P prints on every tab, whatever is selected.
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            ButtonPrint.PerformClick()
        End If


    End Sub

    Private Sub frmClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both rights are looked up for gsUserID by their right names; privacy_Right comes from
        ' the same GetAddRight call under the "PRIVACY ACCOUNT" name.
        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")

        ' Create tabs so that they will be filled with data in the right sequence for later use
        TabControl1.SelectedTab = TabPageLoanHistory
        TabControl1.SelectedTab = TabPageAccounts
        TabControl1.SelectedTab = TabPageGeneral
        TabControl1.SelectedTab = TabPageDebitAccounts
        TabControl1.SelectedTab = TabPageLoanCurrent

        ' Docking each grid to Fill makes it take up the whole of its container whenever the form
        ' is resized.
        DataGridViewLoans.Dock = DockStyle.Fill
        DataGridViewLoansDetails.Dock = DockStyle.Fill

        DataGridViewLoanHistory.Dock = DockStyle.Fill
        DataGridViewLoanHistoryDetail.Dock = DockStyle.Fill

        DataGridViewAccounts.Dock = DockStyle.Fill
        DataGridViewAccountsDetails.Dock = DockStyle.Fill

        DataGridViewDebitAccounts.Dock = DockStyle.Fill
        DataGridViewDebitAccountsDetails.Dock = DockStyle.Fill

        ' Makes every loan-detail column unsortable, so clicking a header cannot reorder the rows.
        For Each DataGridViewColumn As DataGridViewColumn In DataGridViewLoansDetails.Columns
            DataGridViewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim value As String = Nothing

        ' Each setting follows the same pattern: read the project variable; if absent, save a
        ' default and, only if the save succeeds, set the field; if the save fails, show a message
        ' and leave the field at its declared default.
        value = GetVariableValues("project_privacy_account_check")
        If value = Nothing Then
            If SetVariableValues("project_privacy_account_check", "False") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_check = False
            End If
        Else
            ' Case-insensitive: "true", "True" and "TRUE" all give True, and any other stored text
            ' gives False.
            privacy_account_check = (UCase(value) = "TRUE")
        End If

        value = Nothing
        value = GetVariableValues("project_privacy_account_amount")
        If value = Nothing Then
            If SetVariableValues("project_privacy_account_amount", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount = 0
            End If
        Else
            ' The string is converted to Double implicitly, so "1500" becomes 1500.0, while text
            ' that is not a number raises a conversion exception here and stops the rest of Load.
            privacy_account_amount = value
        End If

        value = Nothing
        value = GetVariableValues("project_privacy_account_amount2")
        If value = Nothing Then
            If SetVariableValues("project_privacy_account_amount2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount2 = 0
            End If
        Else
            privacy_account_amount2 = value
        End If

        value = Nothing
        value = GetVariableValues("project_privacy_account_amount3")
        If value = Nothing Then
            If SetVariableValues("project_privacy_account_amount3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount3 = 0
            End If
        Else
            privacy_account_amount3 = value
        End If

        value = Nothing
        value = GetVariableValues("project_privacy_account_1")
        If value = Nothing Then
            ' The saved default is "0" but the field is set to Nothing, so the first load leaves
            ' privacy_account_1 as Nothing and later loads read "0" back from the variable.
            If SetVariableValues("project_privacy_account_1", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_1 = Nothing
            End If
        Else
            privacy_account_1 = value
        End If

        value = Nothing
        value = GetVariableValues("project_privacy_account_2")
        If value = Nothing Then
            If SetVariableValues("project_privacy_account_2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_2 = Nothing
            End If
        Else
            privacy_account_2 = value
        End If

        value = Nothing
        value = GetVariableValues("project_privacy_account_3")
        If value = Nothing Then
            If SetVariableValues("project_privacy_account_3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_3 = Nothing
            End If
        Else
            privacy_account_3 = value
        End If

        ' On subscription plan "B", all six custom passbook and ledger printing buttons are
        ' disabled; other plans leave them as set in the designer.
        If gsSubscription_Plan = "B" Then
            ButtonPassbookLoanCustom.Enabled = False
            ButtonPassbookLoanCustom2.Enabled = False
            ButtonPrintCustom.Enabled = False
            ButtonPrintLedger.Enabled = False
            ButtonPrintLedgerLoan.Enabled = False
            ButtonPrintLedgerLoan2.Enabled = False
        End If

        ' Each status change is followed by DoEvents so the MDI parent's label repaints before the
        ' next step runs.
        MDIParent1.StatusInitial.Text = "Registering..."
        Application.DoEvents()

        ' Called once per load, after the settings and button states are in place.
        V4_Alert_Net("VERIFICATION 4")

        Application.DoEvents()
        MDIParent1.StatusInitial.Text = "Ready"
        Application.DoEvents()

        ' Restores the default cursor at the end of loading.
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub


End Class
