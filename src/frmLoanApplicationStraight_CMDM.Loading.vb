' Builds and loads the loan application form: the constructor adds fixed columns to the
' amortization and co-maker grids, Load reads the user's add right and settles the tab control,
' and Shown creates each adapter and fills the loan, amortization, co-maker, lookup, net-proceeds,
' voucher, check and PDC data in a fixed order, then binds the header controls to the current loan
' row. Each query keeps its results in a form-level DataSet, so other code in the class can read
' them after loading. Loan types must be filled before the charge list, because the charge query
' takes the selected loan type's idgl4. The loaded_data flag starts False and becomes True when
' Shown ends or a charge-list reload finishes, even after a failure. Keyboard shortcuts on the
' form route to add, post, cancel, save, release, search and tab switching.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations for Form Load"
    Dim interest_type As String = ""
    Dim terms_type As String = ""
    Dim days_divisor As Integer = 0
#End Region

#Region "Variables for Form Load"
    ''' <summary>
    ''' Adapter, dataset and binding source come in sets, one per query. Shown replaces the Tran,
    ''' TranDet, TranDetCV, Check and PDC adapters created here with the ones returned by the
    ''' CreateAdapterCommands_ functions before each fill runs.
    ''' </summary>
    Dim myAdapterTran As New MySqlDataAdapter
    Dim myDataSetTran As New DataSet
    Dim myBindingSourceTran As New BindingSource

    Dim myAdapterTranDet As New MySqlDataAdapter
    Dim myDataSetTranDet As New DataSet
    Dim myBindingSourceTranDet As New BindingSource

    Dim myAdapterTranDetCV As New MySqlDataAdapter
    Dim myDataSetTranDetCV As New DataSet
    Dim myBindingSourceTranDetCV As New BindingSource

    Dim myAdapterCheck As New MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource

    Dim myAdapterPDC As New MySqlDataAdapter
    Dim myDataSetPDC As New DataSet
    Dim myBindingSourcePDC As New BindingSource

    '------------loan start-------------
    Dim myAdapterLoanSelect As New MySqlDataAdapter
    Dim myDataSetLoanSelect As New DataSet
    Dim myBindingSourceLoanSelect As New BindingSource

    ''' <summary>
    ''' The loan header set: FillDataLoan fills myDataSetLoan as table "loan" and points
    ''' myBindingSourceLoan at it. Every header control bound in Shown reads the binding source's
    ''' current row, so refilling or moving it changes what all of them show.
    ''' </summary>
    Dim myAdapterLoan As New MySqlDataAdapter
    Dim myDataSetLoan As New DataSet
    Dim myBindingSourceLoan As New BindingSource

    ''' <summary>
    ''' Shown replaces this adapter with the result of CreateAdapterCommands_Amortization before
    ''' FillData_Amortization runs, and does the same for the co-maker adapter below.
    ''' </summary>
    Dim myAdapterAmortization As New MySqlDataAdapter
    Dim myDataSetAmortization As New DataSet
    Dim myBindingSourceAmortization As New BindingSource

    Dim myAdapterComaker As New MySqlDataAdapter
    Dim myDataSetComaker As New DataSet
    Dim myBindingSourceComaker As New BindingSource

    ''' <summary>
    ''' These datasets have no adapter field. FillData_ModePayment and FillData_LoanCharges build a
    ''' local adapter on each call and fill into them, so the filled tables outlive those adapters.
    ''' </summary>
    Dim myDataSetModePayment As New DataSet
    Dim myDataSetLoanCharges As New DataSet
    Dim myDataSetLoanType As New DataSet
    '------------loan end-------------

    Dim myDataSet As DataSet
#End Region

#Region "Normal Variables"
    '------------ 12 ------------
    Dim AddRight As Boolean = False
    '------------ 14 ------------
    Dim loaded_data As Boolean = False
    '------------ 15 ------------
    Dim Add_Mode As Boolean = False
    ''' <summary>
    ''' Set in Shown from GetDocTypeID("LOAN APPLICATION") before any data loads; it stays empty
    ''' until then.
    ''' </summary>
    Dim DocType_ID As String = ""

    'Forms to Search
    '------------ 2 ------------
    Dim fSelectDocumentUnused As New frmSelectDocumentUnused

    'Variables for the Document Number
    '------------ 6 ------------
    Dim fSelectStartingNumber As New frmSelectStartingNumber

    '------------ 7 ------------
    Dim fSelectClient As New frmSelectClient
    ''' <summary>
    ''' Each selection form is created once with this form and reused, so the same instance is shown
    ''' every time that lookup is used.
    ''' </summary>
    Dim fSelectAccountRegister As New frmSelectAccountRegister
    Dim fSelectLoanAll As New frmSelectLoanAll
    Dim fSelectLoanPostedRelease As New frmSelectLoanPostedRelease_NetProceed
#End Region

    Dim fPrintingLoanApplication As New frmPrintingLoanApplication

#Region "Latest Procedure for Checking If Record Exists"
    Dim myCommandTranExist As New MySqlCommand
#End Region

#Region "Variables for ComboBoxes"
    Dim IDTran As Integer = 0
    Dim IDBank As Integer = 0
    Dim IDBankGL As Integer = 0
    Dim IDBankPDC As Integer = 0
    Dim IDCheck As Integer = 0
#End Region

#Region "Search Forms"
    '------------ 14 ------------
    Dim fSelectBank As New frmSelectBankCompany 'just temporary to find the bank that was used in the record
    Dim fSelectBankPDC As New frmSelectBank 'for PDC only


    Dim fSelectCheckNumber As New frmSelectCheckNumber
#End Region

#Region "Intialization of Forms"
    Dim fSelectGL As New frmSelectGL
#End Region

    Dim CV_iddoc_num As String = ""

    Dim decimal_point As Boolean = False

#Region "Form Intializations"
    ''' <summary>
    ''' Runs InitializeComponent first so the designer grids exist, then styles them with the shared
    ''' grid helpers and adds the amortization and co-maker columns in code. dgvTranDet is docked to
    ''' fill here, and the amortization grid is docked in Load.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        '------------ 16 ------------
        Set_DataGridview_Properties(dgvTranDet, 9, False, False)
        '------------ 21.2 ------------
        Set_DataGridview_Properties3(DataGridViewAmortization, 11, True, False)
        '------------ 21.3 ------------
        Set_DataGridview_Properties(DataGridViewCoMaker, 10, False, False)
        Set_DataGridview_Properties(DataGridViewPDC, 10, False, False)

        dgvTranDet.Dock = DockStyle.Fill

        '------------ 21.2 ------------
        Dim DataGridViewTextBoxColumn1 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn5 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn2 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn8 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn3 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn7 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn4 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn9 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn10 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn6 As New System.Windows.Forms.DataGridViewTextBoxColumn

        With DataGridViewAmortization
            '
            'DataGridViewTextBoxColumn5
            '
            With DataGridViewTextBoxColumn5 'DATE
                ' DataPropertyName ties the column to the bound table's date_payment field by
                ' name. The MM-dd-yyyy format only applies when the cell holds a date value.
                .DataPropertyName = "date_payment"
                .HeaderText = "Date"
                .Name = "date_payment"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "MM-dd-yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn1
            '
            With DataGridViewTextBoxColumn1 'PAY NO.
                .DataPropertyName = "pay_order"
                .HeaderText = "Pay No."
                .Name = "pay_order"
                .Width = 50
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                ' n0 shows the pay number as a whole number with group separators. For example, 12
                ' shows as 12 and 1200 as 1,200.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn7
            '
            With DataGridViewTextBoxColumn7 'AMORTIZATION
                .DataPropertyName = "amount"
                .HeaderText = "Amortization"
                .Name = "amount"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                ' N2 rounds only the display to two decimals with separators, so 1234.5 shows as
                ' 1,234.50 while the stored value keeps its full precision. The money columns
                ' below use the same format.
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn8
            '
            With DataGridViewTextBoxColumn8 'SERVICE FEE
                .DataPropertyName = "service"
                .HeaderText = "Service Fee"
                .Name = "service"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn2
            '
            With DataGridViewTextBoxColumn2 'INTEREST
                .DataPropertyName = "interest"
                .HeaderText = "Interest"
                .Name = "interest"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn3
            '
            With DataGridViewTextBoxColumn3 'PRINCIPAL
                .DataPropertyName = "principal"
                .HeaderText = "Principal"
                .Name = "principal"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn4
            '
            With DataGridViewTextBoxColumn4 'BAL. PAYABLE-PRINCIPAL
                .DataPropertyName = "balance"
                .HeaderText = "Balance"
                .Name = "balance"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewTextBoxColumn9
            '
            With DataGridViewTextBoxColumn9 'SERVICE FEE BALANCE
                .DataPropertyName = "service_balance"
                .HeaderText = "Service Balance"
                .Name = "service_balance"
                .Width = 80
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' service_balance, total_amort and loan_balance are bound but hidden, so their
                ' values travel with each grid row without being displayed.
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn10
            '
            With DataGridViewTextBoxColumn10 'TOTAL AMORTIZATION
                .DataPropertyName = "total_amort"
                .HeaderText = "Total Amortization"
                .Name = "total_amort"
                .Width = 90
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn6
            '
            With DataGridViewTextBoxColumn6
                .DataPropertyName = "loan_balance"
                .HeaderText = "Loan Balance"
                .Name = "loan_balance"
                .Width = 90
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Visible = False
            End With
            '
            'DataGridViewAmortization
            '
            .Columns.Add(DataGridViewTextBoxColumn1)
            .Columns.Add(DataGridViewTextBoxColumn5)
            .Columns.Add(DataGridViewTextBoxColumn3)
            .Columns.Add(DataGridViewTextBoxColumn2)
            .Columns.Add(DataGridViewTextBoxColumn8)
            .Columns.Add(DataGridViewTextBoxColumn7)
            .Columns.Add(DataGridViewTextBoxColumn4)
            .Columns.Add(DataGridViewTextBoxColumn9)
            .Columns.Add(DataGridViewTextBoxColumn10)
            .Columns.Add(DataGridViewTextBoxColumn6)
        End With

        '------------ 21.3 ------------
        Dim DataGridViewTextBoxColumn11 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn12 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn13 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn14 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn15 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn16 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn17 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn18 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn19 As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumn20 As New System.Windows.Forms.DataGridViewTextBoxColumn

        With DataGridViewCoMaker
            '
            'DataGridViewTextBoxColumn11
            '
            With DataGridViewTextBoxColumn11 'REFERENCE
                ' MaxInputLength caps typed text, but with ReadOnly set these cells are not edited
                ' in the grid. Their values come from the bound co-maker table.
                .DataPropertyName = "doc_num"
                .HeaderText = "Reference"
                .Name = "doc_num"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            '
            'DataGridViewTextBoxColumn12
            '
            With DataGridViewTextBoxColumn12 'CODE
                .DataPropertyName = "client_code"
                .HeaderText = "Code"
                .Name = "client_code"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            '
            'DataGridViewTextBoxColumn13
            '
            With DataGridViewTextBoxColumn13 'NAME
                .DataPropertyName = "account_name"
                .HeaderText = "Name"
                .Name = "account_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                ' Name is the only co-maker column set to Fill, so it takes whatever width the
                ' fixed 100 and 150 pixel columns leave.
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
                .ReadOnly = True
            End With
            '
            'DataGridViewTextBoxColumn14
            '
            With DataGridViewTextBoxColumn14 'ACCOUNT
                .DataPropertyName = "gl4_name"
                .HeaderText = "Account"
                .Name = "gl4_name"
                .Width = 150
                .MaxInputLength = 25
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
                .ReadOnly = True
            End With
            '
            'DataGridViewTextBoxColumn15
            '
            With DataGridViewTextBoxColumn15
                ' The hidden columns carry the idcomaker, idloan, idaccount_register, idclient and
                ' idgl4 fields with each row. Code can read them by these column names.
                .DataPropertyName = "idcomaker"
                .HeaderText = "idcomaker"
                .Name = "idcomaker"
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn16
            '
            With DataGridViewTextBoxColumn16
                .DataPropertyName = "idloan"
                .HeaderText = "idloan"
                .Name = "idloan"
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn17
            '
            With DataGridViewTextBoxColumn17
                .DataPropertyName = "idaccount_register"
                .HeaderText = "idaccount_register"
                .Name = "idaccount_register"
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn18
            '
            With DataGridViewTextBoxColumn18
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn19
            '
            With DataGridViewTextBoxColumn19
                .DataPropertyName = "idgl4"
                .HeaderText = "idgl4"
                .Name = "idgl4"
                .Visible = False
            End With
            '
            'DataGridViewTextBoxColumn20
            '
            With DataGridViewTextBoxColumn20
                ' Amount is the one visible co-maker column this code does not mark ReadOnly. Its
                ' name "amount" repeats a name in the amortization grid, which is harmless because
                ' the grids are separate.
                .DataPropertyName = "amount"
                .HeaderText = "Amount"
                .Name = "amount"
                .Width = 100
                .SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "N2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            'DataGridViewCoMaker
            '
            .Columns.Add(DataGridViewTextBoxColumn11)
            .Columns.Add(DataGridViewTextBoxColumn12)
            .Columns.Add(DataGridViewTextBoxColumn13)
            .Columns.Add(DataGridViewTextBoxColumn14)
            .Columns.Add(DataGridViewTextBoxColumn15)
            .Columns.Add(DataGridViewTextBoxColumn16)
            .Columns.Add(DataGridViewTextBoxColumn17)
            .Columns.Add(DataGridViewTextBoxColumn18)
            .Columns.Add(DataGridViewTextBoxColumn19)
            .Columns.Add(DataGridViewTextBoxColumn20)
        End With

    End Sub
#End Region

#Region "KeyDown/Load Event"

    '------------ 17 ------------
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close attempt, including closes started from code. The
        ' FormClosingEventArgs are not passed to CheckforChanges.
        CheckforChanges()
    End Sub
    '------------ 18 ------------
    Private Sub BasicForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Keys.Add is the numeric keypad plus. When no starting number is set, the
            ' starting-number button's Click handler runs synchronously first, so AddNewRecord
            ' begins after that selection has been offered.
            Case Keys.Add
                If TextBoxStartingNumber.Text = "" Then
                    ButtonStartingNumber.PerformClick()
                End If
                AddNewRecord()

            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            ' SuppressKeyPress marks Tab as handled and stops its KeyPress event.
            Case Keys.Tab
                e.SuppressKeyPress = True
        End Select

        '------------ 16 ------------
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        ' Unlike the keypad plus, Ctrl+N calls AddNewRecord without first offering the
        ' starting-number selection.
        If e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.M And e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageAmortization
        End If

        If e.KeyCode = Keys.K And e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageCoMaker
        End If

        If e.KeyCode = Keys.L And e.Modifiers = Keys.Control Then
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        End If

        If e.KeyCode = Keys.R And e.Modifiers = Keys.Control Then
            ReleaseLoan()
        End If

        ' Keys.Divide is the keypad slash. PerformClick only raises Click on a selectable button,
        ' so this does nothing while ButtonSearch is disabled.
        If e.KeyCode = Keys.Divide Then
            ButtonSearch.PerformClick()
        End If

    End Sub
    '------------ 19 ------------
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '------------ 13 ------------
        AddRight = GetAddRight(gsUserID, "TRANSACTION-LOAN APPLICATION")

        '------------ 17 ------------
        TabControlLoanApplication.SelectedTab = TabPageOtherDetails
        ' Visiting TabPageOtherDetails makes its controls get created, since a tab page's controls
        ' are otherwise created only when first shown. Switching back to TabPageLoanApplication
        ' means the bindings added in Shown land on existing controls.
        TabControlLoanApplication.SelectedTab = TabPageLoanApplication
        DataGridViewAmortization.Dock = DockStyle.Fill

    End Sub
    '------------ 20 ------------
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            ' DoEvents lets pending paint messages run, so the form appears drawn before the fills
            ' below block the UI thread.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("LOAN APPLICATION")

            '-------------------------------- LOAN START
            myAdapterLoan = CreateAdapterCommands_Loan()
            ' Each adapter is created before its fill method runs. FillDataLoan sets the @idloan
            ' parameter on myAdapterLoan.SelectCommand, so it depends on the adapter returned by
            ' CreateAdapterCommands_Loan.
            FillDataLoan()

            myAdapterAmortization = CreateAdapterCommands_Amortization()
            FillData_Amortization()

            myAdapterComaker = CreateAdapterCommands_Comaker()
            FillData_Comaker()

            ' Loan types and payment modes are filled before the header bindings, so the bound
            ' combo boxes already hold their lists when SelectedValue is bound to idgl4 and
            ' idmodepayment.
            FillData_LoanType()
            FillData_ModePayment()

            ' The first charge list follows whichever loan type the combo selected by default. If
            ' SelectedValue is empty, CStr gives Nothing, which FillData_LoanCharges turns into an
            ' empty string. This call also sets loaded_data to True in its Finally, before Shown
            ' has ended.
            FillData_LoanCharges(CStr(ComboBoxLoanType.SelectedValue))

            '-------------------------------- LOAN END

            myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
            ' Net-proceeds details are filled for Loan_ID, while the voucher details and the
            ' checks are filled with 0.
            FillData_TranDet(Loan_ID)

            '-------------------------------- NET PROCEEDS END
            myAdapterTran = CreateAdapterCommands_Tran()
            FillData_Tran()

            myAdapterTranDetCV = CreateAdapterCommands_TranDet()
            FillData_TranDetCV(0)

            myAdapterCheck = CreateAdapterCommands_Check_Out()
            FillData_Check(0)

            myAdapterPDC = CreateAdapterCommands_PDC()
            FillData_PDC()

            '-------------------------------- CHECK START
            Set_Proc_Check_Tran_Exist()


            ' Tables.Count is 0 only when FillDataLoan's Fill failed, because both of its branches
            ' clear the dataset first. A successful Fill adds the loan table even with no rows, so
            ' the controls are still bound for an empty result.
            If myDataSetLoan.Tables.Count > 0 Then 'Then it is not empty

                ' DataBindings.Add throws if a control property is already bound, so this block
                ' may run only once per form instance; Shown fires once. The second-tab controls
                ' (the ...2 names) share myBindingSourceLoan, so they show the same row as the
                ' first tab.
                DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
                TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")

                TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
                TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
                TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

                ' Binding SelectedValue to idgl4 makes the loan-type combo follow the current loan
                ' row. That is why the charge list is reloaded after the bindings.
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
                ' Each radio button and check box writes its own column, so the choice is stored
                ' as separate flags rather than as one field.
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

                ' Reloading the charges here, after ComboBoxLoanType is bound, makes the list
                ' match the loan row's idgl4 instead of the default loan type. & "" turns a null
                ' value into an empty string before CStr.
                FillData_LoanCharges(CStr(ComboBoxLoanType.SelectedValue & ""))

                TableLayout_Disable()

                ButtonSearch.Enabled = True ' This Automatically diables because of ReadOnly property

            End If

        Catch ex As Exception
            ' Any failure shows its message and skips the remaining fills and bindings from that
            ' point, but the form stays open.
            MsgBox(ex.Message)

        Finally

            ' loaded_data becomes True even after an error, so code that checks it treats the form
            ' as loaded whether or not every fill succeeded.
            loaded_data = True

        End Try

    End Sub
#End Region

#Region "Header Fill Procedures"

    '------------ 21 ------------

    '------------ 22 ------------

    '------------ 23 ------------

    Private Sub FillDataLoan()
        ' Loads the header row for Loan_ID into table "loan" and rebinds myBindingSourceLoan to
        ' it. myAdapterLoan must already exist with an @idloan parameter on its SelectCommand.
        Try
            ' Zero or a negative id is sent as DBNull instead of a number. For example, Loan_ID =
            ' 0 queries with a null @idloan, while Loan_ID = 57 queries with 57.
            If Loan_ID <= 0 Then
                ' Clearing first keeps Tables(0) as the freshly filled table. Without it, Fill
                ' would add rows into the existing loan table and the earlier rows would remain.
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = System.DBNull.Value
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                ' Reassigning DataSource points the binding source at the new table, so every
                ' control bound to it follows the refill.
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            Else
                myDataSetLoan.Tables.Clear()
                myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
                myAdapterLoan.Fill(myDataSetLoan, "loan")
                myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '------------ 24 ------------


    Private Sub FillData_ModePayment()

        ' Loads the payment modes from the modepayment table, ordered by id, and binds them to
        ' ComboBoxModePayment, showing modepayment with idmodepayment as the value.
        Dim sqlQuery As String

        Dim TempTable = New DataTable
        Dim myModePayment As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            ' Fill opens myConn itself when it is closed and closes it afterward; a connection
            ' that is already open is left open.
            myCommand.Connection = myConn

            sqlQuery = "SELECT idmodepayment, modepayment FROM modepayment ORDER BY idmodepayment "

            'Give your query here
            myCommand.CommandText = sqlQuery

            TempTable.Clear()
            myModePayment.SelectCommand = myCommand

            ' myDataSetModePayment is not cleared first, so another call would append the same
            ' rows to the mode table again. In this file it is called once, from Shown.
            myModePayment.Fill(myDataSetModePayment, "mode")

            ' With no rows, the combo gets no DataSource and keeps whatever list it already had.
            If myDataSetModePayment.Tables(0).Rows.Count > 0 Then

                ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
                ComboBoxModePayment.DisplayMember = "modepayment"
                ComboBoxModePayment.ValueMember = "idmodepayment"

                ' Index 3 is the fourth row in idmodepayment order. With one to three rows no
                ' selection is forced and the DataSource stays set.
                If myDataSetModePayment.Tables(0).Rows.Count > 3 Then
                    ComboBoxModePayment.SelectedIndex = 3
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Only the local adapter, command and table are disposed. The filled table lives in
            ' the form-level dataset, so the combo's list stays valid.
            TempTable.Dispose()
            myModePayment.Dispose()
            myCommand.Dispose()

        End Try


    End Sub

    ''' <summary>
    ''' Reloads the charge types that belong to one loan type's idgl4 and rebinds
    ''' ComboBoxChargesType1 to them. Shown calls it twice, before and after the header bindings.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)

        Dim sqlQuery As String

        Dim TempTable = New DataTable
        Dim myLoanCharges As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn

            sqlQuery = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"

            'Give your query here
            myCommand.CommandText = sqlQuery
            ' The loan type goes in as a query parameter, not as part of the SQL text. & "" makes
            ' sure the value is never Nothing.
            myCommand.Parameters.AddWithValue("@idgl4", idgl4 & "")

            ' Clearing the dataset first means Tables(0) holds only the charges for this idgl4.
            myDataSetLoanCharges.Tables.Clear()
            myLoanCharges.SelectCommand = myCommand

            myLoanCharges.Fill(myDataSetLoanCharges, "loan_charges")
            ' loaded_data is False while the combo's DataSource is swapped. If Fill throws, this
            ' line is skipped, and Finally sets the flag True in both cases.
            loaded_data = False
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"

            Else

                ' For an empty result, the combo's text is cleared before binding so the previous
                ' loan type's charge name does not stay on screen. The empty table is still set as
                ' the DataSource, so the list shows no items.
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            TempTable.Dispose()
            myLoanCharges.Dispose()
            myCommand.Dispose()
            ' Finally sets loaded_data to True even when the reload failed, so the flag never
            ' stays False after this method returns.
            loaded_data = True
        End Try


    End Sub

#End Region

End Class
