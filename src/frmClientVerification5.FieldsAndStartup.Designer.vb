Imports MySql.Data.MySqlClient


Partial Class frmClientVerification5
    Inherits System.Windows.Forms.Form


    Dim head_account_id As String = Nothing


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
    Dim myDataSetInterest As New DataSet

    Dim myAdapterLoanHistory As New MySqlDataAdapter
    Dim myDataSetLoanHistory As New DataSet
    Dim myBindingSourceLoanHistory As New BindingSource

    Dim myAdapterLoanHistoryDetails As New MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails As New DataSet
    Dim myBindingSourceLoanHistoryDetails As New BindingSource
    Dim myAdapterLoanHistoryDetails2 As New MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails2 As New DataSet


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

    Dim fInterestInterface As New frmInterestInterface
    Dim interest_loan_code As String = ""
    Dim interest_code As String = ""

    Dim privacy_account_check As Boolean = False
    Dim privacy_account_amount As Double = 0.0
    Dim privacy_account_1 As String = Nothing
    Dim privacy_account_amount2 As Double = 0.0
    Dim privacy_account_2 As String = Nothing
    Dim privacy_account_amount3 As Double = 0.0
    Dim privacy_account_3 As String = Nothing

    Public Sub New()

        MDIParent1.StatusInitial.Text = "Initializing..."
        System.Windows.Forms.Application.DoEvents()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridViewAccounts)
        Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        Set_DataGridview_Properties5(DataGridViewLoanHistory)
        Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)

        Set_DataGridview_Properties5(DataGridViewBeneficiary)
        Set_DataGridview_Properties5(DataGridViewLoans)
        Set_DataGridview_Properties5(DataGridViewLoansDetails)
        Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)

        Dim colClosed As DataGridViewCheckBoxColumn
        Dim colDebit, colDocNum, colGl4Code, colIdAccountRegister, colIdGl4, colShortName, colDetBalance, colDetCheckIn, colDetCredit, colDetDebit, colDetDocDate, colDetDocNum, colDetDocType, colDetIdTranDet, colDetInterest As DataGridViewTextBoxColumn

        With DataGridViewAccounts
            colIdAccountRegister = New DataGridViewTextBoxColumn
            colDocNum = New DataGridViewTextBoxColumn
            colShortName = New DataGridViewTextBoxColumn
            colClosed = New DataGridViewCheckBoxColumn
            colGl4Code = New DataGridViewTextBoxColumn
            colIdGl4 = New DataGridViewTextBoxColumn
            colDebit = New DataGridViewTextBoxColumn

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
            With colIdGl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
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

            .Columns.Add(colIdAccountRegister)
            .Columns.Add(colDocNum)
            .Columns.Add(colShortName)
            .Columns.Add(colGl4Code)
            .Columns.Add(colIdGl4)
            .Columns.Add(colClosed)
            .Columns.Add(colDebit)
        End With

        With DataGridViewAccountsDetails
            colDetIdTranDet = New DataGridViewTextBoxColumn
            colDetDocDate = New DataGridViewTextBoxColumn
            colDetDocType = New DataGridViewTextBoxColumn
            colDetDocNum = New DataGridViewTextBoxColumn
            colDetDebit = New DataGridViewTextBoxColumn
            colDetCredit = New DataGridViewTextBoxColumn
            colDetInterest = New DataGridViewTextBoxColumn
            colDetBalance = New DataGridViewTextBoxColumn
            colDetCheckIn = New DataGridViewTextBoxColumn

            With colDetIdTranDet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            With colDetDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With colDetCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            .Columns.Add(colDetIdTranDet)
            .Columns.Add(colDetDocDate)
            .Columns.Add(colDetDocType)
            .Columns.Add(colDetDocNum)
            .Columns.Add(colDetDebit)
            .Columns.Add(colDetCredit)
            .Columns.Add(colDetInterest)
            .Columns.Add(colDetBalance)
            .Columns.Add(colDetCheckIn)
        End With

    End Sub


    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.L Then
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()  ' search
        End If
        If e.KeyCode = Keys.Enter Then
            ButtonSearch.PerformClick()  ' search
        End If
        If e.KeyCode = Keys.F8 Then
            If TabControl1.SelectedIndex = 4 Then
                ButtonPrintCustom.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ButtonPassbookLoanCustom.PerformClick()
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            If TabControl1.SelectedIndex = 1 Then
                ButtonInterestComputation.PerformClick()
            End If
        End If
        If e.KeyCode = Keys.F12 Then
            If TabControl1.SelectedIndex = 4 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            'goto line
            TextBoxLineNumber.Focus()
        End If
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            'print
            ButtonPrint.PerformClick()
        End If
        If e.KeyCode = Keys.V AndAlso e.Modifiers = Keys.Control Then
            'view image
            ButtonViewImage.PerformClick()
        End If

    End Sub


    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")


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


        Dim myVariable As String
        Dim myVariables As DataGridViewColumn
        For Each myVariables In DataGridViewLoansDetails.Columns
            myVariables.SortMode = DataGridViewColumnSortMode.NotSortable
        Next myVariables


        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_check")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_check", "False") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_check = False
            End If
        Else
            privacy_account_check = CBool(myVariable)
        End If

        'set privacy amount
        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_amount")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_amount", "0") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount = 0
            End If
        Else
            privacy_account_amount = CDbl(myVariable)
        End If

        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_amount2")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_amount2", "0") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount2 = 0
            End If
        Else
            privacy_account_amount2 = CDbl(myVariable)
        End If

        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_amount3")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_amount3", "0") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_amount3 = 0
            End If
        Else
            privacy_account_amount3 = CDbl(myVariable)
        End If

        'accounts
        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_1")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_1", "0") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_1 = Nothing
            End If
        Else
            privacy_account_1 = myVariable
        End If

        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_2")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_2", "0") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_2 = Nothing
            End If
        Else
            privacy_account_2 = myVariable
        End If

        myVariable = Nothing
        myVariable = GetVariableValues("project_privacy_account_3")
        If myVariable = Nothing Then
            If Not SetVariableValues("project_privacy_account_3", "0") Then
                MsgBox("Project variable save failed.")
            Else
                privacy_account_3 = Nothing
            End If
        Else
            privacy_account_3 = myVariable
        End If

        'interest interface 
        myVariable = Nothing
        myVariable = GetVariableValues("interest_interface")
        If myVariable = Nothing Then
            If Not SetVariableValues("interest_interface", "0") Then
                MsgBox("Project variable save failed.")
            Else
                interest_loan_code = Nothing
            End If
        Else
            interest_loan_code = myVariable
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
        System.Windows.Forms.Application.DoEvents()

        V4_Alert_Net("VERIFICATION 4")

        System.Windows.Forms.Application.DoEvents()
        MDIParent1.StatusInitial.Text = "Ready"
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()

    End Sub

End Class
