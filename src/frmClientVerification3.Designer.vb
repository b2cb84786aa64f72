Partial Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox()
        Me.TextBoxAccountName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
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
        Me.ButtonType = New System.Windows.Forms.Button()
        Me.ComboBoxClientType = New System.Windows.Forms.ComboBox()
        Me.ButtonGroup = New System.Windows.Forms.Button()
        Me.ButtonCluster = New System.Windows.Forms.Button()
        Me.ButtonRank = New System.Windows.Forms.Button()
        Me.ButtonBranch = New System.Windows.Forms.Button()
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
        Me.date_granted = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.loan_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxInterestBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxPrincipalBalance = New System.Windows.Forms.TextBox()
        Me.TabPageLoanHistory = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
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
        Me.ButtonPrintLoanHistory = New System.Windows.Forms.Button()
        Me.TextBoxLineNumberLoanHistory = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ButtonPrintLedgerLoan2 = New System.Windows.Forms.Button()
        Me.ButtonPassbookLoanCustom2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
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
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.TextBoxLineNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonPrintCustom = New System.Windows.Forms.Button()
        Me.ButtonPrintLedger = New System.Windows.Forms.Button()
        Me.ButtonCreditStatement = New System.Windows.Forms.Button()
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
        Me.TabPageGeneral.SuspendLayout()
        Me.TableLayoutPanelGeneral.SuspendLayout()
        Me.TabPageLoanCurrent.SuspendLayout()
        Me.TableLayoutPanelLoan.SuspendLayout()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPageLoanHistory.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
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
        Me.TabPageBeneficiary.SuspendLayout()
        Me.TableLayoutPanelBeneficiary.SuspendLayout()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBeneficiary.SuspendLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelPicture.SuspendLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        'TableLayoutPanel1
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTabControl, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1144, 611)
        Me.TableLayoutPanel1.TabIndex = 0
        'TableLayoutPanel2
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintName, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRefreshClient, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStatement2, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStatement, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintLoanDetails, 7, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 557)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1144, 54)
        Me.TableLayoutPanel2.TabIndex = 0
        'btnClose
        Me.btnClose.Location = New System.Drawing.Point(1021, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 38)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        'ButtonPrintName
        Me.ButtonPrintName.Location = New System.Drawing.Point(809, 3)
        Me.ButtonPrintName.Name = "ButtonPrintName"
        Me.ButtonPrintName.Size = New System.Drawing.Size(100, 38)
        Me.ButtonPrintName.TabIndex = 8
        Me.ButtonPrintName.TabStop = False
        Me.ButtonPrintName.Text = "Print Name"
        Me.ButtonPrintName.UseVisualStyleBackColor = True
        'ButtonRefreshClient
        Me.ButtonRefreshClient.Location = New System.Drawing.Point(385, 3)
        Me.ButtonRefreshClient.Name = "ButtonRefreshClient"
        Me.ButtonRefreshClient.Size = New System.Drawing.Size(100, 38)
        Me.ButtonRefreshClient.TabIndex = 11
        Me.ButtonRefreshClient.Text = "Refresh"
        Me.ButtonRefreshClient.UseVisualStyleBackColor = True
        'ButtonSearch
        Me.ButtonSearch.Location = New System.Drawing.Point(491, 3)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(100, 38)
        Me.ButtonSearch.TabIndex = 6
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        'ButtonStatement2
        Me.ButtonStatement2.Location = New System.Drawing.Point(703, 3)
        Me.ButtonStatement2.Name = "ButtonStatement2"
        Me.ButtonStatement2.Size = New System.Drawing.Size(100, 38)
        Me.ButtonStatement2.TabIndex = 12
        Me.ButtonStatement2.Text = "Statement 2"
        Me.ButtonStatement2.UseVisualStyleBackColor = True
        'ButtonStatement
        Me.ButtonStatement.Location = New System.Drawing.Point(597, 3)
        Me.ButtonStatement.Name = "ButtonStatement"
        Me.ButtonStatement.Size = New System.Drawing.Size(100, 38)
        Me.ButtonStatement.TabIndex = 9
        Me.ButtonStatement.TabStop = False
        Me.ButtonStatement.Text = "Statement"
        Me.ButtonStatement.UseVisualStyleBackColor = True
        'ButtonPrintLoanDetails
        Me.ButtonPrintLoanDetails.Location = New System.Drawing.Point(915, 3)
        Me.ButtonPrintLoanDetails.Name = "ButtonPrintLoanDetails"
        Me.ButtonPrintLoanDetails.Size = New System.Drawing.Size(100, 38)
        Me.ButtonPrintLoanDetails.TabIndex = 13
        Me.ButtonPrintLoanDetails.TabStop = False
        Me.ButtonPrintLoanDetails.Text = "Print Loan Details"
        Me.ButtonPrintLoanDetails.UseVisualStyleBackColor = True
        'LabelTitle
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(1144, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Account Verification 1"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TableLayoutPanelTabControl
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
        Me.TableLayoutPanelTabControl.Size = New System.Drawing.Size(1132, 477)
        Me.TableLayoutPanelTabControl.TabIndex = 10
        'TabControl1
        Me.TableLayoutPanelTabControl.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageLoanCurrent)
        Me.TabControl1.Controls.Add(Me.TabPageLoanHistory)
        Me.TabControl1.Controls.Add(Me.TabPageDebitAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageBeneficiary)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(15, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(879, 448)
        Me.TabControl1.TabIndex = 9
        'TabPageGeneral
        Me.TabPageGeneral.AutoScroll = True
        Me.TabPageGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageGeneral.Controls.Add(Me.TableLayoutPanelGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 34)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(871, 410)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        'TableLayoutPanelGeneral
        Me.TableLayoutPanelGeneral.AutoSize = True
        Me.TableLayoutPanelGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelGeneral.ColumnCount = 4
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxClientCode, 1, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxAccountName, 1, 2)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label3, 0, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label5, 0, 8)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label10, 0, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBox5, 1, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxEmployee_Id, 1, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.CheckBoxClosed, 3, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label9, 0, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label11, 0, 3)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label12, 0, 4)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label13, 0, 5)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxLastName, 1, 3)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxFirstName, 1, 4)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxMidName, 1, 5)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.DateTimePickerMembership, 1, 8)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxClient_Category, 1, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxBranch, 1, 13)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxRank, 3, 13)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxCluster, 3, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxGroup_Area, 3, 8)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonType, 2, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxClientType, 3, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonGroup, 2, 8)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonCluster, 2, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonRank, 2, 13)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonBranch, 0, 13)
        Me.TableLayoutPanelGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelGeneral.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelGeneral.Name = "TableLayoutPanelGeneral"
        Me.TableLayoutPanelGeneral.RowCount = 16
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelGeneral.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelGeneral.TabIndex = 0
        'TextBoxClientCode
        Me.TextBoxClientCode.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClientCode.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxClientCode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxClientCode.MaxLength = 10
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.ReadOnly = True
        Me.TextBoxClientCode.Size = New System.Drawing.Size(174, 22)
        Me.TextBoxClientCode.TabIndex = 0
        'TextBoxAccountName
        Me.TextBoxAccountName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxAccountName, 3)
        Me.TextBoxAccountName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAccountName.Location = New System.Drawing.Point(100, 44)
        Me.TextBoxAccountName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxAccountName.MaxLength = 60
        Me.TextBoxAccountName.Name = "TextBoxAccountName"
        Me.TextBoxAccountName.ReadOnly = True
        Me.TextBoxAccountName.Size = New System.Drawing.Size(454, 22)
        Me.TextBoxAccountName.TabIndex = 1
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Account Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Category"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 29)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Membership"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 28)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Head Account"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TextBox5
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBox5, 3)
        Me.TextBox5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(103, 259)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(454, 22)
        Me.TextBox5.TabIndex = 11
        'TextBoxEmployee_Id
        Me.TextBoxEmployee_Id.BackColor = System.Drawing.Color.White
        Me.TextBoxEmployee_Id.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEmployee_Id.Location = New System.Drawing.Point(103, 201)
        Me.TextBoxEmployee_Id.Name = "TextBoxEmployee_Id"
        Me.TextBoxEmployee_Id.ReadOnly = True
        Me.TextBoxEmployee_Id.Size = New System.Drawing.Size(174, 22)
        Me.TextBoxEmployee_Id.TabIndex = 7
        'CheckBoxClosed
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.Enabled = False
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.Location = New System.Drawing.Point(535, 23)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.Size = New System.Drawing.Size(98, 17)
        Me.CheckBoxClosed.TabIndex = 18
        Me.CheckBoxClosed.Text = "Closed Account"
        Me.CheckBoxClosed.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 198)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 29)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Employee No."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 24)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Last Name"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 24)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "First Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 24)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Middle Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TextBoxLastName
        Me.TextBoxLastName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxLastName, 2)
        Me.TextBoxLastName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLastName.Location = New System.Drawing.Point(100, 68)
        Me.TextBoxLastName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.ReadOnly = True
        Me.TextBoxLastName.Size = New System.Drawing.Size(274, 22)
        Me.TextBoxLastName.TabIndex = 2
        'TextBoxFirstName
        Me.TextBoxFirstName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxFirstName, 2)
        Me.TextBoxFirstName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFirstName.Location = New System.Drawing.Point(100, 92)
        Me.TextBoxFirstName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.ReadOnly = True
        Me.TextBoxFirstName.Size = New System.Drawing.Size(274, 22)
        Me.TextBoxFirstName.TabIndex = 3
        'TextBoxMidName
        Me.TextBoxMidName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxMidName, 2)
        Me.TextBoxMidName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMidName.Location = New System.Drawing.Point(100, 116)
        Me.TextBoxMidName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxMidName.Name = "TextBoxMidName"
        Me.TextBoxMidName.ReadOnly = True
        Me.TextBoxMidName.Size = New System.Drawing.Size(274, 22)
        Me.TextBoxMidName.TabIndex = 4
        'DateTimePickerMembership
        Me.DateTimePickerMembership.Enabled = False
        Me.DateTimePickerMembership.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerMembership.Location = New System.Drawing.Point(103, 172)
        Me.DateTimePickerMembership.Name = "DateTimePickerMembership"
        Me.DateTimePickerMembership.Size = New System.Drawing.Size(174, 20)
        Me.DateTimePickerMembership.TabIndex = 6
        'ComboBoxClient_Category
        Me.ComboBoxClient_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClient_Category.Enabled = False
        Me.ComboBoxClient_Category.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxClient_Category.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClient_Category.FormattingEnabled = True
        Me.ComboBoxClient_Category.Location = New System.Drawing.Point(103, 143)
        Me.ComboBoxClient_Category.Name = "ComboBoxClient_Category"
        Me.ComboBoxClient_Category.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxClient_Category.TabIndex = 5
        'ComboBoxBranch
        Me.ComboBoxBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBranch.Enabled = False
        Me.ComboBoxBranch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxBranch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBranch.FormattingEnabled = True
        Me.ComboBoxBranch.Location = New System.Drawing.Point(103, 230)
        Me.ComboBoxBranch.Name = "ComboBoxBranch"
        Me.ComboBoxBranch.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxBranch.TabIndex = 25
        'ComboBoxRank
        Me.ComboBoxRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRank.Enabled = False
        Me.ComboBoxRank.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxRank.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRank.FormattingEnabled = True
        Me.ComboBoxRank.Location = New System.Drawing.Point(535, 230)
        Me.ComboBoxRank.Name = "ComboBoxRank"
        Me.ComboBoxRank.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxRank.TabIndex = 10
        'ComboBoxCluster
        Me.ComboBoxCluster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCluster.Enabled = False
        Me.ComboBoxCluster.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxCluster.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCluster.FormattingEnabled = True
        Me.ComboBoxCluster.Location = New System.Drawing.Point(535, 201)
        Me.ComboBoxCluster.Name = "ComboBoxCluster"
        Me.ComboBoxCluster.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxCluster.TabIndex = 9
        'ComboBoxGroup_Area
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.Enabled = False
        Me.ComboBoxGroup_Area.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxGroup_Area.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(535, 172)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents item_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_type_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_loan_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_granted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amortization As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents terms As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents addon As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_add_on As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents diminishing As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_type As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents idtrandet_h As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4_hd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn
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
