Partial Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonPrintName = New System.Windows.Forms.Button()
        Me.ButtonRefreshClient = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonStatement2 = New System.Windows.Forms.Button()
        Me.ButtonStatement = New System.Windows.Forms.Button()
        Me.ButtonPrintLoanDetails = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTabControl = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageLoanCurrent = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelLoan = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewLoansDetails = New System.Windows.Forms.DataGridView()
        Me.item_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_type_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_receivable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fines = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_in_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLoans = New System.Windows.Forms.DataGridView()
        Me.doc_num1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_loan_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loan_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_granted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.first_paydate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maturity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amortization = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.terms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addon = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_add_on = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.diminishing = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_fee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonPassbookLoanCustom = New System.Windows.Forms.Button()
        Me.ButtonNotes = New System.Windows.Forms.Button()
        Me.ButtonCoMaker = New System.Windows.Forms.Button()
        Me.ButtonAmortization = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxLineNumberLoans = New System.Windows.Forms.TextBox()
        Me.ButtonPrintLedgerLoan = New System.Windows.Forms.Button()
        Me.ButtonInterestComputation = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxInterestBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxPrincipalBalance = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxDebitBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxCreditBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxIRBalance = New System.Windows.Forms.TextBox()
        Me.TabPageLoanHistory = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelHistory = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewLoanHistory = New System.Windows.Forms.DataGridView()
        Me.doc_num_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_name_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_loan_amount_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_granted_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maturity_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amortization_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.terms_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addon_h = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_add_on_h = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.diminishing_h = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_amount_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_rate_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_fee_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loan_amount_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_rate_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_type_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLoanHistoryDetail = New System.Windows.Forms.DataGridView()
        Me.item_no_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_date_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_type_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num_hd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal_hd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_hd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fines_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_in_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet_h = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4_hd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxLineNumberLoanHistory = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ButtonPrintLedgerLoan2 = New System.Windows.Forms.Button()
        Me.ButtonPassbookLoanCustom2 = New System.Windows.Forms.Button()
        Me.ButtonPrintLoanHistory = New System.Windows.Forms.Button()
        Me.TableLayoutPanelLoanHistory = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxServiceBalance2 = New System.Windows.Forms.TextBox()
        Me.TextBoxInterestBalance2 = New System.Windows.Forms.TextBox()
        Me.TextBoxPrincipalBalance2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPageDebitAccounts = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelDebitAccounts = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewDebitAccounts = New System.Windows.Forms.DataGridView()
        Me.reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewDebitAccountsDetails = New System.Windows.Forms.DataGridView()
        Me.date_debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_in = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPageAccounts = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelAccounts = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewAccounts = New System.Windows.Forms.DataGridView()
        Me.DataGridViewAccountsDetails = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxLineNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonPrintCustom = New System.Windows.Forms.Button()
        Me.ButtonPrintLedger = New System.Windows.Forms.Button()
        Me.ButtonCreditStatement = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox()
        Me.TextBoxAccountName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxHeadAccount = New System.Windows.Forms.TextBox()
        Me.TextBoxEmployee_Id = New System.Windows.Forms.TextBox()
        Me.CheckBoxClosed = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxLastName = New System.Windows.Forms.TextBox()
        Me.TextBoxFirstName = New System.Windows.Forms.TextBox()
        Me.TextBoxMidName = New System.Windows.Forms.TextBox()
        Me.DateTimePickerMembership = New System.Windows.Forms.DateTimePicker()
        Me.ComboBoxClient_Category = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBranch = New System.Windows.Forms.ComboBox()
        Me.ComboBoxRank = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCluster = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGroup_Area = New System.Windows.Forms.ComboBox()
        Me.ComboBoxClientType = New System.Windows.Forms.ComboBox()
        Me.ComboBoxCollector = New System.Windows.Forms.ComboBox()
        Me.TextBoxTIN = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabPageAddress = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxStreet = New System.Windows.Forms.TextBox()
        Me.TextBoxTown = New System.Windows.Forms.TextBox()
        Me.TextBoxCity = New System.Windows.Forms.TextBox()
        Me.TextBoxCountry = New System.Windows.Forms.TextBox()
        Me.TextBoxZipcode = New System.Windows.Forms.TextBox()
        Me.TabPageBeneficiary = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelBeneficiary = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigatorBeneficiary = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridViewBeneficiary = New System.Windows.Forms.DataGridView()
        Me.name_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.relation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_entered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idbeneficiary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePersonal = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelPersonal = New System.Windows.Forms.TableLayoutPanel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBoxSpouseName = New System.Windows.Forms.TextBox()
        Me.TextBoxEducation = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBoxOccupation = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.DateTimePickerBirthdate = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboBoxGender = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboBoxCivilStatus = New System.Windows.Forms.ComboBox()
        Me.TabPageBusiness = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelBusiness = New System.Windows.Forms.TableLayoutPanel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBoxBusinessName = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessType = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessStreet = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessTown = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessCity = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessCountry = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessZipcode = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessTelephone = New System.Windows.Forms.TextBox()
        Me.TextBoxBusinessFax = New System.Windows.Forms.TextBox()
        Me.TabPageContactNumbers = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelContact = New System.Windows.Forms.TableLayoutPanel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextBoxTelephoneHome = New System.Windows.Forms.TextBox()
        Me.TextBoxMobilePhone = New System.Windows.Forms.TextBox()
        Me.TextBoxEmail = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBoxIncase_name = New System.Windows.Forms.TextBox()
        Me.TextBoxIncase_address = New System.Windows.Forms.TextBox()
        Me.TextBoxIncase_telephone = New System.Windows.Forms.TextBox()
        Me.TextBoxIncase_relation = New System.Windows.Forms.TextBox()
        Me.TabPageOtherInfo = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelOther = New System.Windows.Forms.TableLayoutPanel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TextBoxAtmNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxCreatedby = New System.Windows.Forms.TextBox()
        Me.DateTimePickerLastUpdate = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerDateCreated = New System.Windows.Forms.DateTimePicker()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.DateTimePickerDateClosed = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerDateChangeStatus = New System.Windows.Forms.DateTimePicker()
        Me.TextBoxSSSNumber = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBoxDriversLicense = New System.Windows.Forms.TextBox()
        Me.TextBoxPNP = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CheckBoxWithVehicle = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExcluded = New System.Windows.Forms.CheckBox()
        Me.TextBoxPoliceClearance = New System.Windows.Forms.TextBox()
        Me.TextBoxPostalID = New System.Windows.Forms.TextBox()
        Me.TextBoxPhilHealth = New System.Windows.Forms.TextBox()
        Me.TextBoxPasspordID = New System.Windows.Forms.TextBox()
        Me.TextBoxPagIBIG = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.CheckBoxDamayanMember = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHealthCare = New System.Windows.Forms.CheckBox()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelPicture = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBoxClient = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBoxSignature = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ButtonShowImages = New System.Windows.Forms.Button()
        Me.ButtonViewImage = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxClientCodeHead = New System.Windows.Forms.TextBox()
        Me.TextBoxClientNameHead = New System.Windows.Forms.TextBox()
        Me.LabelClosedAccount = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn67 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn68 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn69 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn70 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn71 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn72 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn73 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn74 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn80 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn81 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn82 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn83 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn84 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn85 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn86 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn87 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn88 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn89 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn90 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelTabControl.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageLoanCurrent.SuspendLayout()
        Me.TableLayoutPanelLoan.SuspendLayout()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPageLoanHistory.SuspendLayout()
        Me.TableLayoutPanelHistory.SuspendLayout()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanelLoanHistory.SuspendLayout()
        Me.TabPageDebitAccounts.SuspendLayout()
        Me.TableLayoutPanelDebitAccounts.SuspendLayout()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TabPageAccounts.SuspendLayout()
        Me.TableLayoutPanelAccounts.SuspendLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TableLayoutPanelGeneral.SuspendLayout()
        Me.TabPageAddress.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TabPageBeneficiary.SuspendLayout()
        Me.TableLayoutPanelBeneficiary.SuspendLayout()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBeneficiary.SuspendLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePersonal.SuspendLayout()
        Me.TableLayoutPanelPersonal.SuspendLayout()
        Me.TabPageBusiness.SuspendLayout()
        Me.TableLayoutPanelBusiness.SuspendLayout()
        Me.TabPageContactNumbers.SuspendLayout()
        Me.TableLayoutPanelContact.SuspendLayout()
        Me.TabPageOtherInfo.SuspendLayout()
        Me.TableLayoutPanelOther.SuspendLayout()
        Me.TableLayoutPanelPicture.SuspendLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTabControl, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1340, 617)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 9
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.22222!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintName, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRefreshClient, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStatement2, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStatement, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintLoanDetails, 6, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 556)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1340, 61)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(1171, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(140, 35)
        Me.btnClose.TabIndex = 6
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonPrintName
        '
        Me.ButtonPrintName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintName.Location = New System.Drawing.Point(879, 13)
        Me.ButtonPrintName.Name = "ButtonPrintName"
        Me.ButtonPrintName.Size = New System.Drawing.Size(140, 35)
        Me.ButtonPrintName.TabIndex = 4
        Me.ButtonPrintName.TabStop = False
        Me.ButtonPrintName.Text = "Print Name"
        Me.ButtonPrintName.UseVisualStyleBackColor = True
        '
        'ButtonRefreshClient
        '
        Me.ButtonRefreshClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonRefreshClient.Location = New System.Drawing.Point(295, 13)
        Me.ButtonRefreshClient.Name = "ButtonRefreshClient"
        Me.ButtonRefreshClient.Size = New System.Drawing.Size(140, 35)
        Me.ButtonRefreshClient.TabIndex = 1
        Me.ButtonRefreshClient.TabStop = False
        Me.ButtonRefreshClient.Text = "Refresh"
        Me.ButtonRefreshClient.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearch.Location = New System.Drawing.Point(441, 13)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(140, 35)
        Me.ButtonSearch.TabIndex = 0
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonStatement2
        '
        Me.ButtonStatement2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonStatement2.Location = New System.Drawing.Point(733, 13)
        Me.ButtonStatement2.Name = "ButtonStatement2"
        Me.ButtonStatement2.Size = New System.Drawing.Size(140, 35)
        Me.ButtonStatement2.TabIndex = 3
        Me.ButtonStatement2.TabStop = False
        Me.ButtonStatement2.Text = "Statement Period Range"
        Me.ButtonStatement2.UseVisualStyleBackColor = True
        '
        'ButtonStatement
        '
        Me.ButtonStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonStatement.Location = New System.Drawing.Point(587, 13)
        Me.ButtonStatement.Name = "ButtonStatement"
        Me.ButtonStatement.Size = New System.Drawing.Size(140, 35)
        Me.ButtonStatement.TabIndex = 2
        Me.ButtonStatement.TabStop = False
        Me.ButtonStatement.Text = "Statement Monthly"
        Me.ButtonStatement.UseVisualStyleBackColor = True
        '
        'ButtonPrintLoanDetails
        '
        Me.ButtonPrintLoanDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintLoanDetails.Location = New System.Drawing.Point(1025, 13)
        Me.ButtonPrintLoanDetails.Name = "ButtonPrintLoanDetails"
        Me.ButtonPrintLoanDetails.Size = New System.Drawing.Size(140, 35)
        Me.ButtonPrintLoanDetails.TabIndex = 5
        Me.ButtonPrintLoanDetails.TabStop = False
        Me.ButtonPrintLoanDetails.Text = "Print Loan Details"
        Me.ButtonPrintLoanDetails.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Black
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(1340, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Account Verification 8"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTabControl
        '
        Me.TableLayoutPanelTabControl.AutoSize = True
        Me.TableLayoutPanelTabControl.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTabControl.ColumnCount = 3
        Me.TableLayoutPanelTabControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTabControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelTabControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTabControl.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanelTabControl.Controls.Add(Me.TableLayoutPanelPicture, 2, 0)
        Me.TableLayoutPanelTabControl.Controls.Add(Me.ButtonViewImage, 2, 1)
        Me.TableLayoutPanelTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTabControl.Location = New System.Drawing.Point(6, 77)
        Me.TableLayoutPanelTabControl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelTabControl.Name = "TableLayoutPanelTabControl"
        Me.TableLayoutPanelTabControl.RowCount = 2
        Me.TableLayoutPanelTabControl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTabControl.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTabControl.Size = New System.Drawing.Size(1328, 476)
        Me.TableLayoutPanelTabControl.TabIndex = 10
        '
        'TabControl1
        '
        Me.TableLayoutPanelTabControl.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.TabPageLoanCurrent)
        Me.TabControl1.Controls.Add(Me.TabPageLoanHistory)
        Me.TabControl1.Controls.Add(Me.TabPageDebitAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageAddress)
        Me.TabControl1.Controls.Add(Me.TabPageBeneficiary)
        Me.TabControl1.Controls.Add(Me.TabPagePersonal)
        Me.TabControl1.Controls.Add(Me.TabPageBusiness)
        Me.TabControl1.Controls.Add(Me.TabPageContactNumbers)
        Me.TabControl1.Controls.Add(Me.TabPageOtherInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(15, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1075, 435)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageLoanCurrent
        '
        Me.TabPageLoanCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageLoanCurrent.Controls.Add(Me.TableLayoutPanelLoan)
        Me.TabPageLoanCurrent.Location = New System.Drawing.Point(4, 34)
        Me.TabPageLoanCurrent.Name = "TabPageLoanCurrent"
        Me.TabPageLoanCurrent.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanCurrent.Size = New System.Drawing.Size(1067, 397)
        Me.TabPageLoanCurrent.TabIndex = 7
        Me.TabPageLoanCurrent.Text = "Current Loan"
        Me.TabPageLoanCurrent.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoan
        '
        Me.TableLayoutPanelLoan.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelLoan.ColumnCount = 1
        Me.TableLayoutPanelLoan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoansDetails, 0, 1)
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoans, 0, 0)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.TableLayoutPanelLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoan.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelLoan.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLoan.Name = "TableLayoutPanelLoan"
        Me.TableLayoutPanelLoan.RowCount = 4
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoan.Size = New System.Drawing.Size(1061, 391)
        Me.TableLayoutPanelLoan.TabIndex = 0
        '
        'DataGridViewLoansDetails
        '
        Me.DataGridViewLoansDetails.AllowUserToAddRows = False
        Me.DataGridViewLoansDetails.AllowUserToDeleteRows = False
        Me.DataGridViewLoansDetails.AllowUserToResizeColumns = False
        Me.DataGridViewLoansDetails.AllowUserToResizeRows = False
        Me.DataGridViewLoansDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewLoansDetails.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle37.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoansDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewLoansDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoansDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.item_no, Me.doc_date, Me.doc_type_loan, Me.doc_num_loan, Me.debit_loan, Me.credit_loan, Me.balance_loan, Me.principal_loan, Me.interest_loan, Me.interest_receivable, Me.service, Me.fines, Me.payment, Me.check_in_loan, Me.idtran, Me.idtrandet_loan, Me.idgl4_loan})
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoansDetails.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewLoansDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoansDetails.Location = New System.Drawing.Point(3, 163)
        Me.DataGridViewLoansDetails.Name = "DataGridViewLoansDetails"
        Me.DataGridViewLoansDetails.ReadOnly = True
        Me.DataGridViewLoansDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoansDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewLoansDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoansDetails.Size = New System.Drawing.Size(1055, 154)
        Me.DataGridViewLoansDetails.StandardTab = True
        Me.DataGridViewLoansDetails.TabIndex = 0
        '
        'item_no
        '
        Me.item_no.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.item_no.DataPropertyName = "item_no"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N0"
        DataGridViewCellStyle40.NullValue = Nothing
        Me.item_no.DefaultCellStyle = DataGridViewCellStyle40
        Me.item_no.HeaderText = "No."
        Me.item_no.Name = "item_no"
        Me.item_no.ReadOnly = True
        Me.item_no.Width = 30
        '
        'doc_date
        '
        Me.doc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "d"
        DataGridViewCellStyle41.NullValue = Nothing
        Me.doc_date.DefaultCellStyle = DataGridViewCellStyle41
        Me.doc_date.HeaderText = "Date"
        Me.doc_date.Name = "doc_date"
        Me.doc_date.ReadOnly = True
        Me.doc_date.Width = 70
        '
        'doc_type_loan
        '
        Me.doc_type_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_type_loan.DataPropertyName = "doc_type"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.doc_type_loan.DefaultCellStyle = DataGridViewCellStyle42
        Me.doc_type_loan.HeaderText = "Ref"
        Me.doc_type_loan.Name = "doc_type_loan"
        Me.doc_type_loan.ReadOnly = True
        Me.doc_type_loan.Width = 30
        '
        'doc_num_loan
        '
        Me.doc_num_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num_loan.DataPropertyName = "doc_num"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num_loan.DefaultCellStyle = DataGridViewCellStyle43
        Me.doc_num_loan.HeaderText = "Number"
        Me.doc_num_loan.Name = "doc_num_loan"
        Me.doc_num_loan.ReadOnly = True
        Me.doc_num_loan.Width = 80
        '
        'debit_loan
        '
        Me.debit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.debit_loan.DataPropertyName = "debit"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = Nothing
        Me.debit_loan.DefaultCellStyle = DataGridViewCellStyle44
        Me.debit_loan.HeaderText = "Debit"
        Me.debit_loan.Name = "debit_loan"
        Me.debit_loan.ReadOnly = True
        '
        'credit_loan
        '
        Me.credit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.credit_loan.DataPropertyName = "credit"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.credit_loan.DefaultCellStyle = DataGridViewCellStyle45
        Me.credit_loan.HeaderText = "Credit"
        Me.credit_loan.Name = "credit_loan"
        Me.credit_loan.ReadOnly = True
        '
        'balance_loan
        '
        Me.balance_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.balance_loan.DataPropertyName = "balance"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "N2"
        DataGridViewCellStyle46.NullValue = Nothing
        Me.balance_loan.DefaultCellStyle = DataGridViewCellStyle46
        Me.balance_loan.HeaderText = "Principal"
        Me.balance_loan.Name = "balance_loan"
        Me.balance_loan.ReadOnly = True
        '
        'principal_loan
        '
        Me.principal_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.principal_loan.DataPropertyName = "principal"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        DataGridViewCellStyle47.NullValue = Nothing
        Me.principal_loan.DefaultCellStyle = DataGridViewCellStyle47
        Me.principal_loan.HeaderText = "Principal2"
        Me.principal_loan.Name = "principal_loan"
        Me.principal_loan.ReadOnly = True
        Me.principal_loan.Visible = False
        Me.principal_loan.Width = 80
        '
        'interest_loan
        '
        Me.interest_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_loan.DataPropertyName = "interest"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "N2"
        DataGridViewCellStyle48.NullValue = Nothing
        Me.interest_loan.DefaultCellStyle = DataGridViewCellStyle48
        Me.interest_loan.HeaderText = "Interest"
        Me.interest_loan.Name = "interest_loan"
        Me.interest_loan.ReadOnly = True
        '
        'interest_receivable
        '
        Me.interest_receivable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_receivable.DataPropertyName = "interest_receivable"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.Format = "N2"
        Me.interest_receivable.DefaultCellStyle = DataGridViewCellStyle49
        Me.interest_receivable.HeaderText = "IR"
        Me.interest_receivable.Name = "interest_receivable"
        Me.interest_receivable.ReadOnly = True
        '
        'service
        '
        Me.service.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service.DataPropertyName = "service"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "N2"
        DataGridViewCellStyle50.NullValue = Nothing
        Me.service.DefaultCellStyle = DataGridViewCellStyle50
        Me.service.HeaderText = "Service"
        Me.service.Name = "service"
        Me.service.ReadOnly = True
        Me.service.Width = 80
        '
        'fines
        '
        Me.fines.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fines.DataPropertyName = "fines"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.Format = "N2"
        Me.fines.DefaultCellStyle = DataGridViewCellStyle51
        Me.fines.HeaderText = "Fines"
        Me.fines.Name = "fines"
        Me.fines.ReadOnly = True
        Me.fines.Width = 80
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents doc_num_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_name_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_loan_amount_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_granted_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maturity_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amortization_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents terms_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents addon_h As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_add_on_h As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents diminishing_h As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_amount_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_rate_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_amount_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_rate_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_type_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents item_no_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_type_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payment_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn85 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn86 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn87 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn88 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn89 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn90 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
