' Runs the startup side of a loan application form. The constructor builds the amortization and
' co-maker grid columns in code. Load reads the user's add right. Shown builds each adapter, fills
' the loan, amortization, co-maker, loan type, payment mode, transaction, check and post-dated
' check data, then binds the loan master columns to the form's controls through
' myBindingSourceLoan. Key shortcuts route to add, post, cancel, save, tab switching and release.
' The close button also acts as Cancel during an add: it frees the new document number and reloads
' the loan that was current before. loaded_data is set only after Shown has finished, whether or
' not loading succeeded.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplication_NORVEVIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in BasicForm_Load by GetAddRight from the current user ID and the loan application right
    ''' name.
    ''' </summary>
    Dim AddRight As Boolean = False


    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0

    ' dataset and data adapter for form header
    Dim myAdapterTran As New MySqlDataAdapter            '   cash disbursement master
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    ' dataset and data adapter for form details
    Dim myAdapterTranDet As New MySqlDataAdapter            ' transaction
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterTranDetCV As New MySqlDataAdapter            ' transaction
    Dim myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource

    Dim myAdapterCheck As New MySqlDataAdapter          ' issued or written checks
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    Dim myAdapterPDC As New MySqlDataAdapter            ' post dated checks
    Dim myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource

    Dim myAdapterLoanSelect As New MySqlDataAdapter            ' loan master - posted
    Dim myDataSetLoanSelect As New DataSet
    Dim myBindingSourceLoanSelect As New BindingSource

    ''' <summary>
    ''' Table 0 of this dataset is the only data source of myBindingSourceLoan, and every loan field
    ''' control binds to that source. btnClose_Click reads iddoc_num from its row 0.
    ''' </summary>
    Dim myAdapterLoan As New MySqlDataAdapter    '   loan master
    Dim myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource

    Dim myAdapterAmortization As New MySqlDataAdapter    '   amortization
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource


    Dim myAdapterComaker As New MySqlDataAdapter    '   comaker
    Dim myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource


    ''' <summary>
    ''' These datasets are filled by local adapters that are disposed after the fill, so only the
    ''' filled tables remain.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet


    Dim myDataSetLoanType As New DataSet


    ''' <summary>
    ''' Stays False until BasicForm_Shown reaches its Finally block. It becomes True there even when
    ''' a load step has thrown.
    ''' </summary>
    Dim loaded_data As Boolean = False

    Dim Add_Mode As Boolean = False
    Dim DocType_ID As String = ""


    ' form that selects a specific document number from the DocNumbers table with flag as false
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused

    ' form that selects a specific starting document number from the DocNumbers table with flag as true
    Dim fSelectStartingNumber As New frmSelectStartingNumber

    ' form that selects a specific client code from the clients table
    Dim fSelectClient As New frmSelectClient

    Dim fSelectAccountRegister As New frmSelectAccountRegister

    Dim fSelectLoanAll As New frmSelectLoanAll

    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed

    Dim fPrintingLoanApplication As New frmPrintingLoanApplication

    Dim myCommandTranExist As New MySqlCommand
    Dim IDTran As Integer = 0
    Dim IDBank As Integer = 0
    Dim IDBankPDC As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDCheck As Integer = 0

    Dim fSelectBank As New frmSelectBankCompany
    Dim fSelectBankPDC As New frmSelectBank
    Dim fSelectCheckNumber As New frmSelectCheckNumber
    Dim fReportClientStatement As New frmReportClientStatement2
    Dim fImportAmortization As New frmImportAmortization
    Dim CV_iddoc_num As String = ""


    'these variables are used for control validation
    Dim decimal_point As Boolean = False


    Dim r_straight As Boolean = False
    Dim r_dim As Boolean = False
    Dim r_addon As Boolean = False
    Dim r_deducted As Boolean = False

    ''' <summary>
    ''' The caption tells the two roles apart. "Cancel" means a new record is in progress and must
    ''' be reverted. Any other caption closes the form. The revert reads row 0 of the loan table, so
    ''' it needs a filled table with at least one row.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        If btnClose.Text = "Cancel" Then

            ' The caption is reset first, so the next click closes the form instead of reverting
            ' again.
            btnClose.Text = "Close"

            Dim LoanNumber As String
            ' The number is read before RefreshLoan reloads the dataset. Read afterwards, it would
            ' be the previous loan's number, and the new one would never be freed.
            LoanNumber = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

            DocumentUnUsed(LoanNumber)

            ' Loan_ID is restored before the reload because FillDataLoan, for one, selects by
            ' Loan_ID. Without this line the form would reload the unsaved add instead of the loan
            ' shown before it.
            Loan_ID = Loan_ID_BeforeAdd
            ' reload original values into controls
            RefreshLoan()
            TableLayout_Enable()

        Else
            ' Closing raises FormClosing, which runs CheckforChanges before the form goes away.
            Me.Close()

        End If


    End Sub

    ''' <summary>
    ''' The grid helpers run first. Then the amortization and co-maker columns are created in code.
    ''' Each column's Name equals its DataPropertyName, so cells can be found by the database field
    ''' name.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(Me.dgvTranDet, 9, False, False)
        Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)

        Me.dgvTranDet.Dock = DockStyle.Fill

        ' Every column binds to a field of the amortization data. The id and the three
        ' running-balance columns are hidden but still bound, so their values stay in the grid
        ' rows without being shown.
        With Me.DataGridViewAmortization
            Dim amortIdamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim PayNoDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim DateamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim AmortizationamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim ServicefeeamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim InterestamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim PrincipalamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim BalanceamortDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim ServiceBalanceDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim TotalAmortizationDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn
            Dim LoanBalanceDataGridViewTextBoxColumn As New DataGridViewTextBoxColumn

            ' The key is hidden but kept bound, so each grid row still carries its amortization
            ' record id.
            With amortIdamortDataGridViewTextBoxColumn
                .DataPropertyName = "idamort"
                .HeaderText = "idamort"
                .Name = "idamort"
                .Visible = False
            End With

            With DateamortDataGridViewTextBoxColumn
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The date shows as month-day-year and is right-aligned like the amount columns.
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With PayNoDataGridViewTextBoxColumn
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' n0 shows the payment order as a whole number with no decimals.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With AmortizationamortDataGridViewTextBoxColumn
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ServicefeeamortDataGridViewTextBoxColumn
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With InterestamortDataGridViewTextBoxColumn
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With PrincipalamortDataGridViewTextBoxColumn
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With BalanceamortDataGridViewTextBoxColumn
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With ServiceBalanceDataGridViewTextBoxColumn
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            With TotalAmortizationDataGridViewTextBoxColumn
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            With LoanBalanceDataGridViewTextBoxColumn
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With

            ' The order of Add calls, not the order of declaration, sets the on-screen order. The
            ' result is pay number, date, principal, interest, service fee, amortization and
            ' balance, followed by the three hidden columns.
            .Columns.Add(amortIdamortDataGridViewTextBoxColumn)
            .Columns.Add(PayNoDataGridViewTextBoxColumn)
            .Columns.Add(DateamortDataGridViewTextBoxColumn)
            .Columns.Add(PrincipalamortDataGridViewTextBoxColumn)
            .Columns.Add(InterestamortDataGridViewTextBoxColumn)
            .Columns.Add(ServicefeeamortDataGridViewTextBoxColumn)
            .Columns.Add(AmortizationamortDataGridViewTextBoxColumn)
            .Columns.Add(BalanceamortDataGridViewTextBoxColumn)
            .Columns.Add(ServiceBalanceDataGridViewTextBoxColumn)
            .Columns.Add(TotalAmortizationDataGridViewTextBoxColumn)
            .Columns.Add(LoanBalanceDataGridViewTextBoxColumn)

        End With
        ' The text columns are set ReadOnly, so co-maker rows are shown, not typed in. The id
        ' columns are hidden and keep the keys of each row's loan, client, account register and GL
        ' record.
        With Me.DataGridViewCoMaker
            Dim dgvtxtcomaker_doc_num As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_client_code As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_account_name As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_gl4_name As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_idcomaker As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_idloan As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_idaccount_register As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_idclient As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_idgl4 As New DataGridViewTextBoxColumn
            Dim dgvtxtcomaker_totalamount As New DataGridViewTextBoxColumn

            With dgvtxtcomaker_doc_num
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                ' MaxInputLength only limits typing. These columns are read-only, so it matters
                ' only if ReadOnly is later removed.
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With dgvtxtcomaker_client_code
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With dgvtxtcomaker_account_name
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Only the name column uses Fill, so it takes whatever width the fixed-width
                ' columns leave.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With

            With dgvtxtcomaker_gl4_name
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With

            With dgvtxtcomaker_idcomaker
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With

            With dgvtxtcomaker_idloan
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With

            With dgvtxtcomaker_idaccount_register
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With

            With dgvtxtcomaker_idclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With

            With dgvtxtcomaker_idgl4
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With

            ' Named "amount" like the amortization column of the same name; the two live in
            ' different grids and do not clash.
            With dgvtxtcomaker_totalamount
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns.Add(dgvtxtcomaker_doc_num)
            .Columns.Add(dgvtxtcomaker_client_code)
            .Columns.Add(dgvtxtcomaker_account_name)
            .Columns.Add(dgvtxtcomaker_gl4_name)
            .Columns.Add(dgvtxtcomaker_idcomaker)
            .Columns.Add(dgvtxtcomaker_idloan)
            .Columns.Add(dgvtxtcomaker_idaccount_register)
            .Columns.Add(dgvtxtcomaker_idclient)
            .Columns.Add(dgvtxtcomaker_idgl4)
            .Columns.Add(dgvtxtcomaker_totalamount)

        End With


    End Sub

    ''' <summary>
    ''' Every close path, including Me.Close in btnClose_Click, goes through CheckforChanges here.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        CheckforChanges()

    End Sub

    ''' <summary>
    ''' Keys.Add and Keys.Divide are the numeric keypad plus and slash keys. Ctrl shortcuts are
    ''' tested with equality on e.Modifiers, so adding Shift or Alt stops them from matching.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' Performs your Insert related action here
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.Tab
                ' SuppressKeyPress also sets Handled, so no KeyPress event follows the Tab
                ' KeyDown.
                e.SuppressKeyPress = True
        End Select

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Perform Save Action
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()

        End If

        ' Ctrl+M, Ctrl+K and Ctrl+L only switch tabs. Ctrl+R starts ReleaseLoan directly, with no
        ' confirmation in this handler.
        If e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If

        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If
        If e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If
        If e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ReleaseLoan()
        End If

        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If


    End Sub


    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        ' For non-admin users the result of GetAddRight is tested, but both branches are empty, so
        ' the right has no effect on the controls here.
        If gbAdminStatus = False Then
            If AddRight = True Then
            Else
            End If


        End If

        ' Showing the other-details tab once before the main tab makes WinForms create that page's
        ' controls. The bindings added to them in BasicForm_Shown then display values without the
        ' user opening the tab first.
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication

        Me.DataGridViewAmortization.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' The order matters. Loan data loads first because later steps use Loan_ID and bind to the
    ''' loan table. Loan types and payment modes are filled before the combo boxes bind
    ''' SelectedValue. All steps share one Try, so an exception skips every later fill and binding.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try
            ' Lets the form finish painting before the blocking database queries below start.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            myAdapterLoan = CreateAdapterCommands_Loan()
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            FillData_LoanType()

            FillData_ModePayment()

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()

            ' The transaction details follow the current Loan_ID. The CV details and the checks
            ' below start filled with 0 and are refilled elsewhere.
            FillData_TranDet(Loan_ID)

            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            FillData_TranDetCV(0)


            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            Set_Proc_Check_Tran_Exist()


            ' If FillDataLoan failed and showed its message, the dataset has no table, and no
            ' control is bound.
            If (myDataSetLoan.Tables.Count > 0) Then

                ' Each DataBindings.Add runs once. WinForms throws if a second binding is added
                ' for the same control property, so this block cannot be run a second time as
                ' written.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")

                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")

                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' The second number, code and name boxes bind to the same columns as the first
                ' set. Both sets always show the same current row.
                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' The SelectedValue binding needs the combo's ValueMember, which FillData_LoanType
                ' set earlier in this method.
                ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")

                TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")
                TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")
                ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")
                TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")
                TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")
                TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")
                CheckBoxServiceFeeAmortize.DataBindings.Add("checked", myBindingSourceLoan, "service_amortize")
                CheckBoxServiceFeeAddOn.DataBindings.Add("checked", myBindingSourceLoan, "service_add_on")
                CheckBoxReleased.DataBindings.Add("checked", myBindingSourceLoan, "released")
                CheckBoxPosted.DataBindings.Add("checked", myBindingSourceLoan, "posted")
                CheckBoxClosed.DataBindings.Add("checked", myBindingSourceLoan, "closed")
                CheckBoxCancelled.DataBindings.Add("checked", myBindingSourceLoan, "cancelled")

                DateTimePickerDateGranted.DataBindings.Add("Text", myBindingSourceLoan, "date_granted")
                DateTimePickerFirstPayment.DataBindings.Add("Text", myBindingSourceLoan, "first_paydate")
                DateTimePickerMaturityDate.DataBindings.Add("Text", myBindingSourceLoan, "maturity")

                TextBoxAmortization.DataBindings.Add("Text", myBindingSourceLoan, "amortization")
                TextBoxPrincipal.DataBindings.Add("Text", myBindingSourceLoan, "principal")
                TextBoxInterest.DataBindings.Add("Text", myBindingSourceLoan, "interest")
                TextBoxServiceFee.DataBindings.Add("Text", myBindingSourceLoan, "service_fee")
                TextBoxServiceFeeFixAmt.DataBindings.Add("Text", myBindingSourceLoan, "service_amount")

                ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")

                ' Each option is bound to its own boolean column, so the row holds one flag per
                ' option rather than a single type field.
                RadioButtonDiminishing.DataBindings.Add("checked", myBindingSourceLoan, "diminishing")
                CheckBoxDeclining.DataBindings.Add("checked", myBindingSourceLoan, "declining")
                RadioButtonAddOn1.DataBindings.Add("checked", myBindingSourceLoan, "addon")
                RadioButtonDeductedInAdvance1.DataBindings.Add("checked", myBindingSourceLoan, "deducted")

                CheckBoxLitigation.DataBindings.Add("checked", myBindingSourceLoan, "litigation")
                CheckBoxRestructured.DataBindings.Add("checked", myBindingSourceLoan, "restructured")
                TextBoxNotes.DataBindings.Add("Text", myBindingSourceLoan, "notes")

                DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceLoan, "date_created")
                DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceLoan, "last_update")
                TextBoxCreatedBy.DataBindings.Add("Text", myBindingSourceLoan, "user_name")

                RadioButtonPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
                TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
                TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")

                TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
                TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

                ' To fill up the charges grid based on default selected type of loan in Loan Types
                FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

                ' default to view and disable textboxes
                TableLayout_Disable()
                ButtonSearch.Enabled = True

                If ComboBoxLoanType.Items.Count > 0 Then
                    ' The last loan type is selected only after FillData_LoanCharges has run, so
                    ' the charges were loaded for the type selected before this change.
                    ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' Set in Finally, so it is True even after a failed load.
            loaded_data = True
        End Try


    End Sub

    Private Sub FillDataLoan()

        Try
            If Loan_ID <= 0 Then
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = System.DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            Else

                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            End If

        Catch ex As Exception
            ' On failure the dataset may be left with no tables. BasicForm_Shown checks the table
            ' count before binding.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the payment mode combo from the modepayment table. The combo shows the name and yields
    ''' idmodepayment as its value. The command and adapter are local and disposed in Finally, while
    ''' the filled dataset stays as the combo's data source.
    ''' </summary>
    Private Sub FillData_ModePayment()

        Dim myTable As New DataTable

        Dim myAdapter As New MySqlDataAdapter
        Dim mySelectCommand As New MySqlCommand

        Try
            ' Uses the shared connection myConn. The adapter opens and closes it around Fill if it
            ' is not already open.
            mySelectCommand.Connection = myConn

            ' Rows come back in idmodepayment order, so a combo index follows id order. The index
            ' 3 set below depends on that.
            mySelectCommand.CommandText = "SELECT idmodepayment, modepayment FROM modepayment ORDER BY idmodepayment "

            myTable.Clear()

            myAdapter.SelectCommand = mySelectCommand

            myAdapter.Fill(myDataSetModePayment, "mode")

            If (myDataSetModePayment.Tables(0).Rows.Count > 0) Then
                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"
                ' Index 3 is the fourth mode in idmodepayment order. With one to three rows no
                ' selection is forced.
                If myDataSetModePayment.Tables(0).Rows.Count > 3 Then
                    ComboBoxModePayment.SelectedIndex = 3
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

            myTable.Dispose()
            myAdapter.Dispose()
            mySelectCommand.Dispose()
        End Try
    End Sub


End Class
