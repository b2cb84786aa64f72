Partial Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    Dim myAdapterClientSelect As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetClientSelect As New DataSet
    Dim myBindingSourceClientSelect As New BindingSource

    Dim myAdapterClient As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetClient As New DataSet
    Dim myBindingSourceClient As New BindingSource

    Dim myAdapterClientImage As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetClientImage As New DataSet
    Dim myBindingSourceClientImage As New BindingSource

    Dim myAdapterBeneficiary As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetBeneficiary As New DataSet
    Dim myBindingSourceBeneficiary As New BindingSource

    Dim myAdapterAccounts As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetAccounts As New DataSet
    Dim myBindingSourceAccounts As New BindingSource

    Dim myAdapterDebitAccounts As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetDebitAccounts As New DataSet
    Dim myBindingSourceDebitAccounts As New BindingSource

    Dim myAdapterAccountsDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetAccountsDetails As New DataSet
    Dim myBindingSourceAccountsDetails As New BindingSource

    Dim myAdapterDebitAccountsDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetDebitAccountsDetails As New DataSet
    Dim myBindingSourceDebitAccountsDetails As New BindingSource

    Dim myAdapterLoans As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoans As New DataSet
    Dim myBindingSourceLoans As New BindingSource

    Dim myAdapterLoansDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoansDetails As New DataSet
    Dim myBindingSourceLoansDetails As New BindingSource

    Dim myAdapterLoansDetails2 As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoansDetails2 As New DataSet
    Dim myBindingSourceLoansDetails2 As New BindingSource

    Dim myAdapterLoanHistory As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoanHistory As New DataSet
    Dim myBindingSourceLoanHistory As New BindingSource

    Dim myAdapterLoanHistoryDetails As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails As New DataSet
    Dim myBindingSourceLoanHistoryDetails As New BindingSource


    Dim myAdapterLoanHistoryDetails2 As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetLoanHistoryDetails2 As New DataSet

    Dim myDataSetClient_Category As New DataSet
    Dim myDataSetClient_Type As New DataSet
    Dim myDataSetGroup_Area As New DataSet
    Dim myDataSetCluster As New DataSet
    Dim myDataSetRank As New DataSet
    Dim myDataSetGender As New DataSet
    Dim myDataSetCivilStatus As New DataSet
    Dim myDataSetClientBranch As New DataSet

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

    Dim interest_code As String = ""

    Dim privacy_account_check As Boolean = False
    Dim privacy_account_amount As Double = 0.0
    Dim privacy_account_1 As String = Nothing
    Dim privacy_account_amount2 As Double = 0.0
    Dim privacy_account_2 As String = Nothing
    Dim privacy_account_amount3 As Double = 0.0
    Dim privacy_account_3 As String = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccounts)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccountsDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoanHistory)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoanHistoryDetail)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewBeneficiary)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoans)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewLoansDetails)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDebitAccounts)
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewDebitAccountsDetails)


        With DataGridViewAccounts
            '------------------------------------ID
            Dim columnID As New DataGridViewTextBoxColumn
            With columnID
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"

                .Visible = False
            End With
            '------------------------------------

            '------------------------------------doc ref
            Dim columnTextDocNum As New DataGridViewTextBoxColumn
            With columnTextDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ''------------------------------------

            ''------------------------------------account name
            Dim columnTextShortName As New DataGridViewTextBoxColumn
            With columnTextShortName
                .DataPropertyName = "short_name"
                .HeaderText = "Account"
                .Name = "short_name"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ''------------------------------------

            ''------------------------------------gl4 code
            Dim columnTextGl4Code As New DataGridViewTextBoxColumn
            With columnTextGl4Code
                .DataPropertyName = "gl4_code"
                .HeaderText = "Code"
                .Name = "gl4_code"
                .Width = 70
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ''------------------------------------

            ''------------------------------------idgl4
            Dim columnTextIdGl4Code As New DataGridViewTextBoxColumn
            With columnTextIdGl4Code
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Width = 150
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            ''------------------------------------

            ''------------------------------------closed
            Dim columnCheckBoxClosed As New DataGridViewCheckBoxColumn
            With columnCheckBoxClosed
                .DataPropertyName = "closed"
                .HeaderText = "Closed"
                .Name = "closed"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .FlatStyle = FlatStyle.Standard
                .ReadOnly = True
            End With
            ''''------------------------------------

            ''------------------------------------Debit
            Dim columnTextDebit As New DataGridViewTextBoxColumn
            With columnTextDebit
                .DataPropertyName = "debit"
                .HeaderText = "debit"
                .Name = "debit"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .Visible = False
            End With
            ''------------------------------------

            .Columns.Add(columnID)
            .Columns.Add(columnTextDocNum)
            .Columns.Add(columnTextShortName)
            .Columns.Add(columnTextGl4Code)
            .Columns.Add(columnTextIdGl4Code)
            .Columns.Add(columnCheckBoxClosed)
            .Columns.Add(columnTextDebit)
        End With


        With DataGridViewAccountsDetails
            '------------------------------------idtrandet
            Dim columnIDtrandet As New DataGridViewTextBoxColumn
            With columnIDtrandet
                .DataPropertyName = "idtrandet"
                .HeaderText = "idtrandet"
                .Name = "idtrandet"
                .Visible = False
            End With
            '------------------------------------

            '------------------------------------
            Dim columnTextDocDate As New DataGridViewTextBoxColumn
            With columnTextDocDate
                .DataPropertyName = "doc_date"
                .HeaderText = "Date"
                .Name = "doc_date"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "MMM-dd-yy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------

            ''------------------------------------
            Dim columnTextDocType As New DataGridViewTextBoxColumn
            With columnTextDocType
                .DataPropertyName = "doc_type"
                .HeaderText = "Ref"
                .Name = "doc_type"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------

            ''------------------------------------
            Dim columnTextDocNum As New DataGridViewTextBoxColumn
            With columnTextDocNum
                .DataPropertyName = "doc_num"
                .HeaderText = "Number"
                .Name = "doc_num"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------

            ''------------------------------------Debit
            Dim columnTextDebit As New DataGridViewTextBoxColumn
            With columnTextDebit
                .DataPropertyName = "debit"
                .HeaderText = "Debit"
                .Name = "debit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------

            ''------------------------------------Credit
            Dim columnTextCredit As New DataGridViewTextBoxColumn
            With columnTextCredit
                .DataPropertyName = "credit"
                .HeaderText = "Credit"
                .Name = "credit"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------

            ''------------------------------------Interest
            Dim columnTextInterest As New DataGridViewTextBoxColumn
            With columnTextInterest
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------

            ''------------------------------------Balance
            Dim columnTextBalance As New DataGridViewTextBoxColumn
            With columnTextBalance
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            ''------------------------------------


            ''------------------------------------Check In
            Dim columnTextCheckIn As New DataGridViewTextBoxColumn
            With columnTextCheckIn
                .DataPropertyName = "check_in"
                .HeaderText = "Chk"
                .Name = "check_in"
                .Width = 40
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With
            ''------------------------------------

            .Columns.Add(columnIDtrandet)
            .Columns.Add(columnTextDocDate)
            .Columns.Add(columnTextDocType)
            .Columns.Add(columnTextDocNum)
            .Columns.Add(columnTextDebit)
            .Columns.Add(columnTextCredit)
            .Columns.Add(columnTextInterest)
            .Columns.Add(columnTextBalance)
            .Columns.Add(columnTextCheckIn)

        End With

    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.L) Then
            If TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 2 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If
        If (e.KeyCode = Keys.Divide) Then
            ButtonSearch.PerformClick()
        End If
        If (e.KeyCode = Keys.Enter) Then
            ButtonSearch.PerformClick()
        End If
        If (e.KeyCode = Keys.F8) Then
            If TabControl1.SelectedIndex = 4 Then
                ButtonPrintCustom.PerformClick()
            ElseIf TabControl1.SelectedIndex = 1 Then
                ButtonPassbookLoanCustom.PerformClick()
            End If
        End If

        If (e.KeyCode = Keys.F9) Then
            If TabControl1.SelectedIndex = 1 Then
                ButtonInterestComputation.PerformClick()
            End If
        End If

        If (e.KeyCode = Keys.F12) Then
            If TabControl1.SelectedIndex = 4 Then
                TextBoxLineNumber.Focus()
            ElseIf TabControl1.SelectedIndex = 1 Then
                TextBoxLineNumberLoans.Focus()
            End If
        End If

        If (e.KeyCode = Keys.L And e.Modifiers = Keys.Control) Then
            TextBoxLineNumber.Focus()
        End If

        If (e.KeyCode = Keys.P And e.Modifiers = Keys.Control) Then
            ButtonPrint.PerformClick()
        End If

        If (e.KeyCode = Keys.V And e.Modifiers = Keys.Control) Then
            ButtonViewImage.PerformClick()
        End If
    End Sub

    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "VERIFIER-CLIENT VERIFICATION")
        privacy_Right = GetAddRight(gsUserID, "PRIVACY ACCOUNT")

        'do this first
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

        ButtonStatement.Text = "Statement" & vbCrLf & "Monthly"
        ButtonStatement2.Text = "Statement" & vbCrLf & "Period Range"

        Dim column As DataGridViewColumn
        For Each column In DataGridViewLoansDetails.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        Dim variable_value As String = Nothing

        variable_value = GetVariableValues("project_privacy_account_check")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_check", "False") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_check = False
            End If
        Else
            privacy_account_check = CBool(variable_value)
            'display
        End If

        variable_value = GetVariableValues("project_privacy_account_amount")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_amount", "0") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_amount = 0.0
            End If
        Else
            privacy_account_amount = CDbl(variable_value)
            'display
        End If
        variable_value = GetVariableValues("project_privacy_account_amount2")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_amount2", "0") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_amount2 = 0.0
            End If
        Else
            privacy_account_amount2 = CDbl(variable_value)
            'display
        End If
        variable_value = GetVariableValues("project_privacy_account_amount3")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_amount3", "0") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_amount3 = 0.0
            End If
        Else
            privacy_account_amount3 = CDbl(variable_value)
            'display
        End If
        variable_value = GetVariableValues("project_privacy_account_1")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_1", "0") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_1 = Nothing
            End If
        Else
            privacy_account_1 = variable_value
            'display
        End If
        variable_value = GetVariableValues("project_privacy_account_2")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_2", "0") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_2 = Nothing
            End If
        Else
            privacy_account_2 = variable_value
            'display
        End If
        variable_value = GetVariableValues("project_privacy_account_3")
        If variable_value = Nothing Then
            'create
            If SetVariableValues("project_privacy_account_3", "0") = False Then
                MsgBox("Project variable save failed.", MsgBoxStyle.OkOnly)
            Else
                privacy_account_3 = Nothing
            End If
        Else
            privacy_account_3 = variable_value
            'display
        End If


        V4_Alert_Net("VERIFICATION-1")
        If gsSubscription_Plan = "B" Then
            ButtonPassbookLoanCustom.Enabled = False
            ButtonPassbookLoanCustom2.Enabled = False
            ButtonPrintCustom.Enabled = False
            ButtonPrintLedger.Enabled = False
            ButtonPrintLedgerLoan.Enabled = False
            ButtonPrintLedgerLoan2.Enabled = False
        End If

    End Sub


    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            myAdapterClientSelect = CreateAdapterCommands_ClientSelect()
            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()
            myAdapterAccounts = CreateAdapterCommands_Verification_Accounts()
            myAdapterAccountsDetails = CreateAdapterCommands_Verification_AccountsDetails()
            myAdapterDebitAccounts = CreateAdapterCommands_Verification_DebitAccounts()
            myAdapterDebitAccountsDetails = CreateAdapterCommands_Verification_DebitAccountsDetails()
            myAdapterLoans = CreateAdapterCommands_Verification_Loans()
            myAdapterLoanHistory = CreateAdapterCommands_Verification_LoanHistory()

            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()
            FillDataAccounts()
            FillDataDebitAccounts()
            FillDataLoans()

            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()

            If myDataSetClient.Tables.Count <= 0 Then
                myDataSetClient.Tables.Clear()
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

                myDataSetClientImage.Tables.Clear()
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
                LoadPicture()
            End If

            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")
            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")
            ComboBoxClient_Category.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_category")
            ComboBoxClientType.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_type")
            ComboBoxBranch.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_branch")
            ComboBoxGroup_Area.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgroup_area")
            ComboBoxCluster.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcluster")
            ComboBoxRank.DataBindings.Add("SelectedValue", myBindingSourceClient, "idrank")
            DateTimePickerMembership.DataBindings.Add("Text", myBindingSourceClient, "membership")
            TextBoxEmployee_Id.DataBindings.Add("Text", myBindingSourceClient, "employee_id")


            loaded_data = True

            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                FillDataCluster(CStr(ComboBoxGroup_Area.SelectedValue))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub FillDataClient()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillDataBeneficiary()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If
            myDataSetBeneficiary.Tables.Clear()
            myAdapterBeneficiary.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterBeneficiary.Fill(myDataSetBeneficiary, "beneficiary")
            myBindingSourceBeneficiary.DataSource = myDataSetBeneficiary.Tables(0)
            DataGridViewBeneficiary.DataSource = myBindingSourceBeneficiary
            BindingNavigatorBeneficiary.BindingSource = myBindingSourceBeneficiary

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
