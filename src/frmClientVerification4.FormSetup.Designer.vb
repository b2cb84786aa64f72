Partial Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    Dim head_account_id As String = Nothing

    Dim myAdapterClientSelect As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetClientSelect As New DataSet()
    Dim myBindingSourceClientSelect As New BindingSource

    Dim myAdapterClient As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetClient As New DataSet()
    Dim myBindingSourceClient As New BindingSource

    Dim myAdapterClientImage As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetClientImage As New DataSet()
    Dim myBindingSourceClientImage As New BindingSource

    'ACCOUNTS
    Dim myAdapterBeneficiary As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetBeneficiary As New DataSet()
    Dim myBindingSourceBeneficiary As New BindingSource

    Dim myAdapterAccounts As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetAccounts As New DataSet()
    Dim myBindingSourceAccounts As New BindingSource

    Dim myAdapterDebitAccounts As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetDebitAccounts As New DataSet()
    Dim myBindingSourceDebitAccounts As New BindingSource

    Dim myAdapterAccountsDetails As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetAccountsDetails As New DataSet()
    Dim myBindingSourceAccountsDetails As New BindingSource

    Dim myAdapterDebitAccountsDetails As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetDebitAccountsDetails As New DataSet()
    Dim myBindingSourceDebitAccountsDetails As New BindingSource

    'LOANS

    Dim myAdapterLoans As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoans As New DataSet()
    Dim myBindingSourceLoans As New BindingSource

    Dim myAdapterLoansDetails As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoansDetails As New DataSet()
    Dim myBindingSourceLoansDetails As New BindingSource

    Dim myAdapterLoansDetails2 As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoansDetails2 As New DataSet()
    Dim myBindingSourceLoansDetails2 As New BindingSource

    Dim myAdapterLoanHistory As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoanHistory As New DataSet()
    Dim myBindingSourceLoanHistory As New BindingSource

    Dim myAdapterLoanHistoryDetails As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoanHistoryDetails As New DataSet()
    Dim myBindingSourceLoanHistoryDetails As New BindingSource

    Dim myAdapterLoanHistoryDetails2 As New MySql.Data.MySqlClient.MySqlDataAdapter()
    Dim myDataSetLoanHistoryDetails2 As New DataSet()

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
    Dim AddRight As Boolean = False
    Dim privacy_Right As Boolean = False

    Dim fClientType As New frmClientType
    Dim fClientBranch As New frmClientBranch
    Dim fGroupArea As New frmGroupArea
    Dim fCluster As New frmCluster
    Dim fRank As New frmRank

    'TAB GENERAL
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

    Dim interest_code As String = ""

    Dim privacy_account_check As Boolean = False
    Dim privacy_account_amount As Double = 0
    Dim privacy_account_1 As String = Nothing
    Dim privacy_account_amount2 As Double = 0
    Dim privacy_account_2 As String = Nothing
    Dim privacy_account_amount3 As Double = 0
    Dim privacy_account_3 As String = Nothing

    Public Sub New()
        MyBase.New()

        MDIParent1.StatusInitial.Text = "Initializing..."
        Application.DoEvents()

        Me.InitializeComponent()

        Set_DataGridview_Properties5(DataGridViewAccounts)
        Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        Set_DataGridview_Properties5(DataGridViewLoanHistory)
        Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)
        Set_DataGridview_Properties5(DataGridViewBeneficiary)
        Set_DataGridview_Properties5(DataGridViewLoans)
        Set_DataGridview_Properties5(DataGridViewLoansDetails)
        Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)

        With Me.DataGridViewAccounts
            Dim idaccount_register As New DataGridViewTextBoxColumn()
            With idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            Dim doc_num As New DataGridViewTextBoxColumn()
            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            Dim short_name As New DataGridViewTextBoxColumn()
            With short_name
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            Dim gl4_code As New DataGridViewTextBoxColumn()
            With gl4_code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            Dim idgl4 As New DataGridViewTextBoxColumn()
            With idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With

            Dim closed As New DataGridViewCheckBoxColumn()
            With closed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .FlatStyle = FlatStyle.Standard
                .ReadOnly = True
            End With

            Dim debit As New DataGridViewTextBoxColumn()
            With debit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With

            .Columns.Add(idaccount_register)
            .Columns.Add(doc_num)
            .Columns.Add(short_name)
            .Columns.Add(gl4_code)
            .Columns.Add(idgl4)
            .Columns.Add(closed)
            .Columns.Add(debit)
        End With

        With Me.DataGridViewAccountsDetails
            Dim idtrandet As New DataGridViewTextBoxColumn()
            With idtrandet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With

            Dim doc_date As New DataGridViewTextBoxColumn()
            With doc_date
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim doc_type As New DataGridViewTextBoxColumn()
            With doc_type
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim doc_num As New DataGridViewTextBoxColumn()
            With doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim debit As New DataGridViewTextBoxColumn()
            With debit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim credit As New DataGridViewTextBoxColumn()
            With credit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim interest As New DataGridViewTextBoxColumn()
            With interest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim balance As New DataGridViewTextBoxColumn()
            With balance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            Dim check_in As New DataGridViewTextBoxColumn()
            With check_in
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            .Columns.Add(idtrandet)
            .Columns.Add(doc_date)
            .Columns.Add(doc_type)
            .Columns.Add(doc_num)
            .Columns.Add(debit)
            .Columns.Add(credit)
            .Columns.Add(interest)
            .Columns.Add(balance)
            .Columns.Add(check_in)
        End With
    End Sub


    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.L Then
            If Me.TabControl1.SelectedIndex = 1 Then
                Me.TextBoxLineNumber.Focus()
            ElseIf Me.TabControl1.SelectedIndex = 2 Then
                Me.TextBoxLineNumberLoans.Focus()
            End If
        End If

        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

        If e.KeyCode = Keys.Enter Then
            ButtonSearch.PerformClick()
        End If

        If e.KeyCode = Keys.F8 Then
            If Me.TabControl1.SelectedIndex = 4 Then
                Me.ButtonPrintCustom.PerformClick()
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                Me.ButtonPassbookLoanCustom.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.F9 Then
            If Me.TabControl1.SelectedIndex = 1 Then
                Me.ButtonInterestComputation.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.F12 Then
            If Me.TabControl1.SelectedIndex = 4 Then
                Me.TextBoxLineNumber.Focus()
            ElseIf Me.TabControl1.SelectedIndex = 1 Then
                Me.TextBoxLineNumberLoans.Focus()
            End If
        End If

        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TextBoxLineNumber.Focus()
        End If

        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            ButtonPrint.PerformClick()
        End If

        If e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control Then
            ButtonViewImage.PerformClick()
        End If
    End Sub
    Private Sub frmClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")

        '
        'resize all tabs
        '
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

        ButtonStatement.Text = "Statement" + Chr(13) + Chr(10) + "Monthly"
        ButtonStatement2.Text = "Statement" + Chr(13) + Chr(10) + "Period Range"

        'set dgv column sorting modes here
        For Each c As DataGridViewColumn In DataGridViewLoansDetails.Columns
            c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim s As String = Nothing

        s = GetVariableValues("project_privacy_account_check")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_check", "False") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_check = False
            End If
        Else
            privacy_account_check = CBool(s)
        End If
        s = Nothing

        s = GetVariableValues("project_privacy_account_amount")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_amount", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount = 0
            End If
        Else
            privacy_account_amount = s
        End If
        s = Nothing

        s = GetVariableValues("project_privacy_account_amount2")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_amount2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount2 = 0
            End If
        Else
            privacy_account_amount2 = s
        End If
        s = Nothing

        s = GetVariableValues("project_privacy_account_amount3")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_amount3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount3 = 0
            End If
        Else
            privacy_account_amount3 = s
        End If
        s = Nothing

        s = GetVariableValues("project_privacy_account_1")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_1", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_1 = Nothing
            End If
        Else
            privacy_account_1 = s
        End If
        s = Nothing

        s = GetVariableValues("project_privacy_account_2")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_2", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_2 = Nothing
            End If
        Else
            privacy_account_2 = s
        End If
        s = Nothing

        s = GetVariableValues("project_privacy_account_3")
        If s = Nothing Then
            If SetVariableValues("project_privacy_account_3", "0") = False Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_3 = Nothing
            End If
        Else
            privacy_account_3 = s
        End If

        If gsSubscription_Plan = "B" Then
            ButtonPassbookLoanCustom.Enabled = False
            ButtonPassbookLoanCustom2.Enabled = False
            ButtonPrintCustom.Enabled = False
            ButtonPrintLedger.Enabled = False
            ButtonPrintLedgerLoan.Enabled = False
            ButtonPrintLedgerLoan2.Enabled = False
        End If

        MDIParent1.StatusInitial.Text = "Registering..."
        Application.DoEvents()
        V4_Alert_Net("VERIFICATION 4")
        Application.DoEvents()

        MDIParent1.StatusInitial.Text = "Ready"
        Application.DoEvents()

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub
End Class
