Partial Class frmLoanApplicationBenefitsDeduction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyleH19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewCoMaker = New System.Windows.Forms.DataGridView()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DateTimePickerDateCreated = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerLastUpdate = New System.Windows.Forms.DateTimePicker()
        Me.TextBoxCreatedBy = New System.Windows.Forms.TextBox()
        Me.ButtonSelectClient = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonStartingNumber = New System.Windows.Forms.Button()
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox()
        Me.ComboBoxLoanType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BindingNavigatorComaker = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddComaker = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDelete = New System.Windows.Forms.ToolStripButton()
        Me.RadioButtonAddOn1 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDeductedInAdvance1 = New System.Windows.Forms.RadioButton()
        Me.ComboBoxChargesType1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxClientCode2 = New System.Windows.Forms.TextBox()
        Me.TextBoxClientName2 = New System.Windows.Forms.TextBox()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.TextBoxLoanNumber2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelStraight = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonStraight = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDiminishing = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelAddon = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxDeclining = New System.Windows.Forms.CheckBox()
        Me.ButtonPrintLoan = New System.Windows.Forms.Button()
        Me.TextBoxTotalLoanAmount = New System.Windows.Forms.TextBox()
        Me.TabPageNetProceeds = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvTranDet = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCompute = New System.Windows.Forms.Button()
        Me.TextBoxNetProceeds = New System.Windows.Forms.TextBox()
        Me.ButtonDeleteItem = New System.Windows.Forms.Button()
        Me.ButtonOutstandingLoan = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBoxTotalCredit = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox()
        Me.ButtonDeleteAll = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxTotalService = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalInterest = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalAmort = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalPrincipal = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCalculateAmort = New System.Windows.Forms.Button()
        Me.TextBoxSalary = New System.Windows.Forms.TextBox()
        Me.TextBoxPaySlipdeduction = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBoxBankWide = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxPrincipalForward = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxInterestForward = New System.Windows.Forms.TextBox()
        Me.TabPagePDC = New System.Windows.Forms.TabPage()
        Me.TextBoxServiceFeeFixAmt = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ButtonCheckVoucher = New System.Windows.Forms.Button()
        Me.TextBoxTotalAmortization = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CheckBoxServiceFeeAddOn = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonPayroll = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPDC = New System.Windows.Forms.RadioButton()
        Me.TextBoxCurrentAmortization = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBoxCVDocNum = New System.Windows.Forms.TextBox()
        Me.ButtonBank = New System.Windows.Forms.Button()
        Me.ButtonCheckNumber = New System.Windows.Forms.Button()
        Me.TextBoxCheckNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxBank = New System.Windows.Forms.TextBox()
        Me.ButtonViewVoucher = New System.Windows.Forms.Button()
        Me.ButtonDeleteVoucher = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewPDC = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCreatePDC = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ButtonSelectBank = New System.Windows.Forms.Button()
        Me.TextBoxBankName = New System.Windows.Forms.TextBox()
        Me.TextBoxBankAccount = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TextBoxCheckNumberPDC = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBoxNumberOfChecks = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalPDC = New System.Windows.Forms.TextBox()
        Me.ButtonAddCheck = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBoxNumberCheckToIssue = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.TabControlLoanApplication = New System.Windows.Forms.TabControl()
        Me.TabPageLoanApplication = New System.Windows.Forms.TabPage()
        Me.TabPageAmortization = New System.Windows.Forms.TabPage()
        Me.TabPageCoMaker = New System.Windows.Forms.TabPage()
        Me.TabPageOtherDetails = New System.Windows.Forms.TabPage()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.TableLayoutPanelLoanApplication = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelTerms = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxLoanNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox()
        Me.TextBoxClientName = New System.Windows.Forms.TextBox()
        Me.TextBoxLoanAmount = New System.Windows.Forms.TextBox()
        Me.TextBoxTerms = New System.Windows.Forms.TextBox()
        Me.ComboBoxModePayment = New System.Windows.Forms.ComboBox()
        Me.TextBoxNumberPayment = New System.Windows.Forms.TextBox()
        Me.LabelInterestType = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxInterestRate = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceFeeRate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DateTimePickerDateGranted = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerFirstPayment = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerMaturityDate = New System.Windows.Forms.DateTimePicker()
        Me.TextBoxAmortization = New System.Windows.Forms.TextBox()
        Me.TextBoxPrincipal = New System.Windows.Forms.TextBox()
        Me.TextBoxInterest = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceFee = New System.Windows.Forms.TextBox()
        Me.CheckBoxServiceFeeAmortize = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DateTimePickerDocDate = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanelOtherDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxNotes = New System.Windows.Forms.TextBox()
        Me.CheckBoxLitigation = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRestructured = New System.Windows.Forms.CheckBox()
        Me.CheckBoxReleased = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox()
        Me.CheckBoxClosed = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCancelled = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewAmortization = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelCoMaker = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonPrintStatement = New System.Windows.Forms.Button()
        Me.ButtonSelectDocNumber = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCalculateAmort2 = New System.Windows.Forms.Button()
        Me.CheckBoxNocheck = New System.Windows.Forms.CheckBox
        Me.doc_num_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num_ar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet_netproceed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan_previous = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pay_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bank_account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_fee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idbank1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpdc = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.CalendarColumn1 = New ModuleCalendarCell.CalendarColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControlLoanApplication.SuspendLayout()
        Me.TabPageLoanApplication.SuspendLayout()
        Me.TableLayoutPanelLoanApplication.SuspendLayout()
        Me.TableLayoutPanelAddon.SuspendLayout()
        Me.TableLayoutPanelStraight.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TabPageAmortization.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataGridViewAmortization, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPageOtherDetails.SuspendLayout()
        Me.TableLayoutPanelOtherDetails.SuspendLayout()
        Me.TabPageNetProceeds.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPagePDC.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.DataGridViewPDC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TabPageCoMaker.SuspendLayout()
        Me.TableLayoutPanelCoMaker.SuspendLayout()
        CType(Me.DataGridViewCoMaker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorComaker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorComaker.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControlLoanApplication, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 601)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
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
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxStartingNumber, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAdd, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintLoan, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintStatement, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStartingNumber, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 533)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(884, 68)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(324, 32)
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxStartingNumber.TabIndex = 8
        Me.TextBoxStartingNumber.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(786, 32)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(624, 32)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(705, 32)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSearch.TabIndex = 9
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(526, 32)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(92, 23)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.TabStop = False
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(430, 32)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(90, 23)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.TabStop = False
        Me.ButtonAdd.Text = "Add New +"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonPrintLoan
        '
        Me.ButtonPrintLoan.Location = New System.Drawing.Point(218, 32)
        Me.ButtonPrintLoan.Name = "ButtonPrintLoan"
        Me.ButtonPrintLoan.Size = New System.Drawing.Size(100, 23)
        Me.ButtonPrintLoan.TabIndex = 10
        Me.ButtonPrintLoan.TabStop = False
        Me.ButtonPrintLoan.Text = "Print Application"
        Me.ButtonPrintLoan.UseVisualStyleBackColor = True
        '
        'ButtonPrintStatement
        '
        Me.ButtonPrintStatement.Location = New System.Drawing.Point(218, 3)
        Me.ButtonPrintStatement.Name = "ButtonPrintStatement"
        Me.ButtonPrintStatement.Size = New System.Drawing.Size(100, 23)
        Me.ButtonPrintStatement.TabIndex = 11
        Me.ButtonPrintStatement.Text = "Print Statement"
        Me.ButtonPrintStatement.UseVisualStyleBackColor = True
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(324, 3)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(100, 23)
        Me.ButtonStartingNumber.TabIndex = 7
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "Starting Number"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.Green
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(884, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Loan Application - With Benefits Deduction"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControlLoanApplication
        '
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageLoanApplication)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageAmortization)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageOtherDetails)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageNetProceeds)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPagePDC)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageCoMaker)
        Me.TabControlLoanApplication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlLoanApplication.Location = New System.Drawing.Point(6, 78)
        Me.TabControlLoanApplication.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TabControlLoanApplication.Name = "TabControlLoanApplication"
        Me.TabControlLoanApplication.Padding = New System.Drawing.Point(10, 8)
        Me.TabControlLoanApplication.SelectedIndex = 0
        Me.TabControlLoanApplication.Size = New System.Drawing.Size(872, 455)
        Me.TabControlLoanApplication.TabIndex = 3
        Me.TabControlLoanApplication.TabStop = False
        '
        'TabPageLoanApplication
        '
        Me.TabPageLoanApplication.AutoScroll = True
        Me.TabPageLoanApplication.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageLoanApplication.Controls.Add(Me.TableLayoutPanelLoanApplication)
        Me.TabPageLoanApplication.Location = New System.Drawing.Point(4, 32)
        Me.TabPageLoanApplication.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageLoanApplication.Name = "TabPageLoanApplication"
        Me.TabPageLoanApplication.Size = New System.Drawing.Size(864, 419)
        Me.TabPageLoanApplication.TabIndex = 0
        Me.TabPageLoanApplication.Text = "Loan Application"
        Me.TabPageLoanApplication.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoanApplication
        '
        Me.TableLayoutPanelLoanApplication.AutoSize = True
        Me.TableLayoutPanelLoanApplication.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelLoanApplication.ColumnCount = 5
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 169.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 248.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxLoanNumber, 2, 5)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label2, 3, 10)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label13, 3, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label14, 3, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label15, 3, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label16, 3, 15)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label17, 3, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerDateGranted, 4, 10)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerFirstPayment, 4, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerMaturityDate, 4, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxAmortization, 4, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxPrincipal, 4, 15)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxInterest, 4, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label3, 1, 5)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label18, 3, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxServiceFee, 4, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxServiceFeeRate, 2, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label12, 1, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.LabelInterestType, 1, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label10, 1, 15)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label9, 1, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxInterestRate, 2, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxNumberPayment, 2, 15)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ComboBoxModePayment, 2, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ButtonSelectClient, 1, 1)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label5, 1, 2)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxClientName, 2, 2)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxClientCode, 2, 1)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label20, 1, 6)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanelAddon, 3, 7)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerDocDate, 2, 6)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanelStraight, 3, 6)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label23, 3, 5)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Panel1, 1, 8)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Panel2, 1, 13)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxReleased, 3, 1)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxCancelled, 3, 2)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxServiceFeeAmortize, 4, 5)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Panel4, 1, 4)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxServiceFeeFixAmt, 2, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label36, 1, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label37, 3, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxLoanAmount, 2, 9)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label7, 1, 9)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label4, 1, 10)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ComboBoxLoanType, 2, 10)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.LabelTerms, 1, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label6, 1, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxTerms, 2, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ComboBoxChargesType1, 2, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanel10, 4, 3)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanel13, 4, 18)
        Me.TableLayoutPanelLoanApplication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoanApplication.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelLoanApplication.Name = "TableLayoutPanelLoanApplication"
        Me.TableLayoutPanelLoanApplication.RowCount = 20
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanApplication.Size = New System.Drawing.Size(864, 419)
        Me.TableLayoutPanelLoanApplication.TabIndex = 0
        '
        'TextBoxLoanNumber
        '
        Me.TextBoxLoanNumber.BackColor = System.Drawing.Color.White
        Me.TextBoxLoanNumber.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLoanNumber.Location = New System.Drawing.Point(189, 103)
        Me.TextBoxLoanNumber.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLoanNumber.Name = "TextBoxLoanNumber"
        Me.TextBoxLoanNumber.ReadOnly = True
        Me.TextBoxLoanNumber.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxLoanNumber.TabIndex = 10
        Me.TextBoxLoanNumber.TabStop = False
        Me.TextBoxLoanNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(440, 208)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Date Granted"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(440, 232)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "First Payment"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(440, 256)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Maturity Date"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(440, 298)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 19)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Amortization"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(440, 324)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Principal"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(440, 348)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Interest"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerDateGranted
        '
        Me.DateTimePickerDateGranted.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerDateGranted.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDateGranted.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateGranted.Location = New System.Drawing.Point(568, 206)
        Me.DateTimePickerDateGranted.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerDateGranted.Name = "DateTimePickerDateGranted"
        Me.DateTimePickerDateGranted.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePickerDateGranted.TabIndex = 9
        '
        'DateTimePickerFirstPayment
        '
        Me.DateTimePickerFirstPayment.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerFirstPayment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerFirstPayment.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerFirstPayment.Location = New System.Drawing.Point(568, 230)
        Me.DateTimePickerFirstPayment.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerFirstPayment.Name = "DateTimePickerFirstPayment"
        Me.DateTimePickerFirstPayment.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePickerFirstPayment.TabIndex = 10
        '
        'DateTimePickerMaturityDate
        '
        Me.DateTimePickerMaturityDate.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerMaturityDate.Enabled = False
        Me.DateTimePickerMaturityDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerMaturityDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerMaturityDate.Location = New System.Drawing.Point(568, 254)
        Me.DateTimePickerMaturityDate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerMaturityDate.Name = "DateTimePickerMaturityDate"
        Me.DateTimePickerMaturityDate.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePickerMaturityDate.TabIndex = 13
        '
        'TextBoxAmortization
        '
        Me.TextBoxAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxAmortization.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAmortization.ForeColor = System.Drawing.Color.Black
        Me.TextBoxAmortization.Location = New System.Drawing.Point(570, 298)
        Me.TextBoxAmortization.Margin = New System.Windows.Forms.Padding(2, 4, 0, 0)
        Me.TextBoxAmortization.Name = "TextBoxAmortization"
        Me.TextBoxAmortization.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxAmortization.TabIndex = 37
        Me.TextBoxAmortization.TabStop = False
        Me.TextBoxAmortization.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipal
        '
        Me.TextBoxPrincipal.BackColor = System.Drawing.Color.White
        Me.TextBoxPrincipal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPrincipal.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPrincipal.Location = New System.Drawing.Point(570, 322)
        Me.TextBoxPrincipal.Margin = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.TextBoxPrincipal.Name = "TextBoxPrincipal"
        Me.TextBoxPrincipal.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxPrincipal.TabIndex = 38
        Me.TextBoxPrincipal.TabStop = False
        Me.TextBoxPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxInterest
        '
        Me.TextBoxInterest.BackColor = System.Drawing.Color.White
        Me.TextBoxInterest.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInterest.ForeColor = System.Drawing.Color.Black
        Me.TextBoxInterest.Location = New System.Drawing.Point(570, 346)
        Me.TextBoxInterest.Margin = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.TextBoxInterest.Name = "TextBoxInterest"
        Me.TextBoxInterest.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxInterest.TabIndex = 39
        Me.TextBoxInterest.TabStop = False
        Me.TextBoxInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(23, 107)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 19)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Loan Number"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(440, 372)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Service Fee"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxServiceFee
        '
        Me.TextBoxServiceFee.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFee.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxServiceFee.ForeColor = System.Drawing.Color.Black
        Me.TextBoxServiceFee.Location = New System.Drawing.Point(570, 370)
        Me.TextBoxServiceFee.Margin = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.TextBoxServiceFee.Name = "TextBoxServiceFee"
        Me.TextBoxServiceFee.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxServiceFee.TabIndex = 40
        Me.TextBoxServiceFee.TabStop = False
        Me.TextBoxServiceFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxServiceFeeRate
        '
        Me.TextBoxServiceFeeRate.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFeeRate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxServiceFeeRate.Location = New System.Drawing.Point(189, 370)
        Me.TextBoxServiceFeeRate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxServiceFeeRate.MaxLength = 7
        Me.TextBoxServiceFeeRate.Name = "TextBoxServiceFeeRate"
        Me.TextBoxServiceFeeRate.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxServiceFeeRate.TabIndex = 7
        Me.TextBoxServiceFeeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(23, 372)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 20)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Service Fee Rate %"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelInterestType
        '
        Me.LabelInterestType.AutoSize = True
        Me.LabelInterestType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelInterestType.ForeColor = System.Drawing.Color.Black
        Me.LabelInterestType.Location = New System.Drawing.Point(23, 348)
        Me.LabelInterestType.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.LabelInterestType.Name = "LabelInterestType"
        Me.LabelInterestType.Size = New System.Drawing.Size(160, 20)
        Me.LabelInterestType.TabIndex = 19
        Me.LabelInterestType.Text = "Interest Rate"
        Me.LabelInterestType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(23, 324)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 20)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Number of Payments"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(23, 298)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 19)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Mode of Payment"
        '
        'TextBoxInterestRate
        '
        Me.TextBoxInterestRate.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestRate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInterestRate.Location = New System.Drawing.Point(189, 346)
        Me.TextBoxInterestRate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxInterestRate.MaxLength = 7
        Me.TextBoxInterestRate.Name = "TextBoxInterestRate"
        Me.TextBoxInterestRate.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxInterestRate.TabIndex = 6
        Me.TextBoxInterestRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxNumberPayment
        '
        Me.TextBoxNumberPayment.BackColor = System.Drawing.Color.White
        Me.TextBoxNumberPayment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumberPayment.Location = New System.Drawing.Point(189, 322)
        Me.TextBoxNumberPayment.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxNumberPayment.MaxLength = 3
        Me.TextBoxNumberPayment.Name = "TextBoxNumberPayment"
        Me.TextBoxNumberPayment.ReadOnly = True
        Me.TextBoxNumberPayment.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxNumberPayment.TabIndex = 6
        Me.TextBoxNumberPayment.TabStop = False
        Me.TextBoxNumberPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxModePayment
        '
        Me.ComboBoxModePayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxModePayment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxModePayment.FormattingEnabled = True
        Me.ComboBoxModePayment.Location = New System.Drawing.Point(189, 296)
        Me.ComboBoxModePayment.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxModePayment.Name = "ComboBoxModePayment"
        Me.ComboBoxModePayment.Size = New System.Drawing.Size(118, 21)
        Me.ComboBoxModePayment.TabIndex = 5
        '
        'ButtonSelectClient
        '
        Me.ButtonSelectClient.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonSelectClient.Location = New System.Drawing.Point(20, 20)
        Me.ButtonSelectClient.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.ButtonSelectClient.Name = "ButtonSelectClient"
        Me.ButtonSelectClient.Size = New System.Drawing.Size(105, 22)
        Me.ButtonSelectClient.TabIndex = 0
        Me.ButtonSelectClient.Text = "Select Client "
        Me.ButtonSelectClient.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(23, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Name"
        '
        'TextBoxClientName
        '
        Me.TextBoxClientName.BackColor = System.Drawing.Color.White
        Me.TextBoxClientName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientName.Location = New System.Drawing.Point(189, 42)
        Me.TextBoxClientName.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxClientName.Name = "TextBoxClientName"
        Me.TextBoxClientName.ReadOnly = True
        Me.TextBoxClientName.Size = New System.Drawing.Size(248, 22)
        Me.TextBoxClientName.TabIndex = 13
        Me.TextBoxClientName.TabStop = False
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode.Location = New System.Drawing.Point(189, 20)
        Me.TextBoxClientCode.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.ReadOnly = True
        Me.TextBoxClientCode.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxClientCode.TabIndex = 12
        Me.TextBoxClientCode.TabStop = False
        Me.TextBoxClientCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(23, 130)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 20)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Document Date"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanelAddon
        '
        Me.TableLayoutPanelAddon.AutoSize = True
        Me.TableLayoutPanelAddon.ColumnCount = 3
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.TableLayoutPanelAddon, 2)
        Me.TableLayoutPanelAddon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAddon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAddon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAddon.Controls.Add(Me.RadioButtonAddOn1, 0, 0)
        Me.TableLayoutPanelAddon.Controls.Add(Me.RadioButtonDeductedInAdvance1, 1, 0)
        Me.TableLayoutPanelAddon.Controls.Add(Me.CheckBoxServiceFeeAddOn, 2, 0)
        Me.TableLayoutPanelAddon.Location = New System.Drawing.Point(437, 150)
        Me.TableLayoutPanelAddon.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelAddon.Name = "TableLayoutPanelAddon"
        Me.TableLayoutPanelAddon.RowCount = 1
        Me.TableLayoutPanelAddon.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAddon.Size = New System.Drawing.Size(306, 23)
        Me.TableLayoutPanelAddon.TabIndex = 60
        '
        'RadioButtonAddOn1
        '
        Me.RadioButtonAddOn1.AutoSize = True
        Me.RadioButtonAddOn1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonAddOn1.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.RadioButtonAddOn1.Name = "RadioButtonAddOn1"
        Me.RadioButtonAddOn1.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonAddOn1.TabIndex = 8
        Me.RadioButtonAddOn1.Text = "Add-on"
        Me.RadioButtonAddOn1.UseVisualStyleBackColor = True
        '
        'RadioButtonDeductedInAdvance1
        '
        Me.RadioButtonDeductedInAdvance1.AutoSize = True
        Me.RadioButtonDeductedInAdvance1.Checked = True
        Me.RadioButtonDeductedInAdvance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonDeductedInAdvance1.Location = New System.Drawing.Point(80, 3)
        Me.RadioButtonDeductedInAdvance1.Margin = New System.Windows.Forms.Padding(10, 3, 9, 3)
        Me.RadioButtonDeductedInAdvance1.Name = "RadioButtonDeductedInAdvance1"
        Me.RadioButtonDeductedInAdvance1.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonDeductedInAdvance1.TabIndex = 9
        Me.RadioButtonDeductedInAdvance1.TabStop = True
        Me.RadioButtonDeductedInAdvance1.Text = "Deducted"
        Me.RadioButtonDeductedInAdvance1.UseVisualStyleBackColor = True
        '
        'CheckBoxServiceFeeAddOn
        '
        Me.CheckBoxServiceFeeAddOn.AutoSize = True
        Me.CheckBoxServiceFeeAddOn.Location = New System.Drawing.Point(181, 3)
        Me.CheckBoxServiceFeeAddOn.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.CheckBoxServiceFeeAddOn.Name = "CheckBoxServiceFeeAddOn"
        Me.CheckBoxServiceFeeAddOn.Size = New System.Drawing.Size(122, 17)
        Me.CheckBoxServiceFeeAddOn.TabIndex = 10
        Me.CheckBoxServiceFeeAddOn.TabStop = False
        Me.CheckBoxServiceFeeAddOn.Text = "Service Fee Add-On"
        Me.CheckBoxServiceFeeAddOn.UseVisualStyleBackColor = True
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(189, 128)
        Me.DateTimePickerDocDate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(154, 22)
        Me.DateTimePickerDocDate.TabIndex = 43
        Me.DateTimePickerDocDate.TabStop = False
        '
        'TableLayoutPanelStraight
        '
        Me.TableLayoutPanelStraight.AutoSize = True
        Me.TableLayoutPanelStraight.ColumnCount = 3
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.TableLayoutPanelStraight, 2)
        Me.TableLayoutPanelStraight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelStraight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelStraight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelStraight.Controls.Add(Me.RadioButtonDiminishing, 1, 0)
        Me.TableLayoutPanelStraight.Controls.Add(Me.RadioButtonStraight, 0, 0)
        Me.TableLayoutPanelStraight.Controls.Add(Me.CheckBoxDeclining, 2, 0)
        Me.TableLayoutPanelStraight.Location = New System.Drawing.Point(437, 126)
        Me.TableLayoutPanelStraight.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelStraight.Name = "TableLayoutPanelStraight"
        Me.TableLayoutPanelStraight.RowCount = 1
        Me.TableLayoutPanelStraight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelStraight.Size = New System.Drawing.Size(254, 23)
        Me.TableLayoutPanelStraight.TabIndex = 58
        '
        'RadioButtonDiminishing
        '
        Me.RadioButtonDiminishing.AutoSize = True
        Me.RadioButtonDiminishing.Checked = True
        Me.RadioButtonDiminishing.Location = New System.Drawing.Point(80, 3)
        Me.RadioButtonDiminishing.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.RadioButtonDiminishing.Name = "RadioButtonDiminishing"
        Me.RadioButtonDiminishing.Size = New System.Drawing.Size(78, 17)
        Me.RadioButtonDiminishing.TabIndex = 1
        Me.RadioButtonDiminishing.TabStop = True
        Me.RadioButtonDiminishing.Text = "Diminishing"
        Me.RadioButtonDiminishing.UseVisualStyleBackColor = True
        '
        'RadioButtonStraight
        '
        Me.RadioButtonStraight.AutoSize = True
        Me.RadioButtonStraight.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonStraight.Margin = New System.Windows.Forms.Padding(3, 3, 6, 3)
        Me.RadioButtonStraight.Name = "RadioButtonStraight"
        Me.RadioButtonStraight.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonStraight.TabIndex = 0
        Me.RadioButtonStraight.Text = "Straight"
        Me.RadioButtonStraight.UseVisualStyleBackColor = True
        '
        'CheckBoxDeclining
        '
        Me.CheckBoxDeclining.AutoSize = True
        Me.CheckBoxDeclining.Location = New System.Drawing.Point(181, 3)
        Me.CheckBoxDeclining.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.CheckBoxDeclining.Name = "CheckBoxDeclining"
        Me.CheckBoxDeclining.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxDeclining.TabIndex = 2
        Me.CheckBoxDeclining.TabStop = False
        Me.CheckBoxDeclining.Text = "Declining"
        Me.CheckBoxDeclining.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(440, 107)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 19)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Interest Method:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.Panel1, 4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(20, 173)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(844, 2)
        Me.Panel1.TabIndex = 62
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.Panel2, 4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(23, 286)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(838, 2)
        Me.Panel2.TabIndex = 63
        '
        'CheckBoxReleased
        '
        Me.CheckBoxReleased.AutoSize = True
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.CheckBoxReleased, 2)
        Me.CheckBoxReleased.Location = New System.Drawing.Point(443, 20)
        Me.CheckBoxReleased.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.CheckBoxReleased.Name = "CheckBoxReleased"
        Me.CheckBoxReleased.Size = New System.Drawing.Size(122, 17)
        Me.CheckBoxReleased.TabIndex = 44
        Me.CheckBoxReleased.TabStop = False
        Me.CheckBoxReleased.Text = "Released (CTRL+R)"
        Me.CheckBoxReleased.UseVisualStyleBackColor = True
        '
        'CheckBoxCancelled
        '
        Me.CheckBoxCancelled.AutoCheck = False
        Me.CheckBoxCancelled.AutoSize = True
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(443, 42)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(94, 17)
        Me.CheckBoxCancelled.TabIndex = 47
        Me.CheckBoxCancelled.TabStop = False
        Me.CheckBoxCancelled.Text = "Cancelled (F6)"
        Me.CheckBoxCancelled.UseVisualStyleBackColor = True
        '
        'CheckBoxServiceFeeAmortize
        '
        Me.CheckBoxServiceFeeAmortize.AutoSize = True
        Me.CheckBoxServiceFeeAmortize.Location = New System.Drawing.Point(618, 105)
        Me.CheckBoxServiceFeeAmortize.Margin = New System.Windows.Forms.Padding(50, 2, 0, 0)
        Me.CheckBoxServiceFeeAmortize.Name = "CheckBoxServiceFeeAmortize"
        Me.CheckBoxServiceFeeAmortize.Size = New System.Drawing.Size(132, 17)
        Me.CheckBoxServiceFeeAmortize.TabIndex = 7
        Me.CheckBoxServiceFeeAmortize.TabStop = False
        Me.CheckBoxServiceFeeAmortize.Text = "Service Fee Amortized"
        Me.CheckBoxServiceFeeAmortize.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.Panel4, 4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(20, 96)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(844, 2)
        Me.Panel4.TabIndex = 64
        '
        'TextBoxServiceFeeFixAmt
        '
        Me.TextBoxServiceFeeFixAmt.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFeeFixAmt.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxServiceFeeFixAmt.Location = New System.Drawing.Point(189, 394)
        Me.TextBoxServiceFeeFixAmt.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxServiceFeeFixAmt.MaxLength = 15
        Me.TextBoxServiceFeeFixAmt.Name = "TextBoxServiceFeeFixAmt"
        Me.TextBoxServiceFeeFixAmt.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxServiceFeeFixAmt.TabIndex = 8
        Me.TextBoxServiceFeeFixAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Location = New System.Drawing.Point(23, 396)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(160, 25)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "Service Fee Amount"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(440, 396)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(91, 13)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "Total Amortization"
        '
        'TextBoxLoanAmount
        '
        Me.TextBoxLoanAmount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLoanAmount.Location = New System.Drawing.Point(189, 182)
        Me.TextBoxLoanAmount.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxLoanAmount.MaxLength = 20
        Me.TextBoxLoanAmount.Name = "TextBoxLoanAmount"
        Me.TextBoxLoanAmount.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxLoanAmount.TabIndex = 1
        Me.TextBoxLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(23, 184)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Principal Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(23, 208)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 20)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Loan Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxLoanType
        '
        Me.ComboBoxLoanType.BackColor = System.Drawing.Color.White
        Me.ComboBoxLoanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLoanType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxLoanType.FormattingEnabled = True
        Me.ComboBoxLoanType.Location = New System.Drawing.Point(189, 206)
        Me.ComboBoxLoanType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxLoanType.Name = "ComboBoxLoanType"
        Me.ComboBoxLoanType.Size = New System.Drawing.Size(244, 21)
        Me.ComboBoxLoanType.TabIndex = 2
        '
        'LabelTerms
        '
        Me.LabelTerms.AutoSize = True
        Me.LabelTerms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTerms.ForeColor = System.Drawing.Color.Black
        Me.LabelTerms.Location = New System.Drawing.Point(23, 256)
        Me.LabelTerms.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.LabelTerms.Name = "LabelTerms"
        Me.LabelTerms.Size = New System.Drawing.Size(160, 20)
        Me.LabelTerms.TabIndex = 6
        Me.LabelTerms.Text = "Terms"
        Me.LabelTerms.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(23, 232)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 20)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Charges Type"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxTerms
        '
        Me.TextBoxTerms.BackColor = System.Drawing.Color.White
        Me.TextBoxTerms.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTerms.Location = New System.Drawing.Point(189, 254)
        Me.TextBoxTerms.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTerms.MaxLength = 10
        Me.TextBoxTerms.Name = "TextBoxTerms"
        Me.TextBoxTerms.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxTerms.TabIndex = 4
        Me.TextBoxTerms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxChargesType1
        '
        Me.ComboBoxChargesType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChargesType1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxChargesType1.FormattingEnabled = True
        Me.ComboBoxChargesType1.Location = New System.Drawing.Point(189, 230)
        Me.ComboBoxChargesType1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxChargesType1.Name = "ComboBoxChargesType1"
        Me.ComboBoxChargesType1.Size = New System.Drawing.Size(244, 21)
        Me.ComboBoxChargesType1.TabIndex = 3
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.Controls.Add(Me.RadioButtonPayroll, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.RadioButtonPDC, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.CheckBoxRestructured, 2, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(616, 68)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(48, 3, 3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(215, 23)
        Me.TableLayoutPanel10.TabIndex = 69
        Me.TableLayoutPanel10.TabStop = True
        '
        'RadioButtonPayroll
        '
        Me.RadioButtonPayroll.AutoSize = True
        Me.RadioButtonPayroll.Checked = True
        Me.RadioButtonPayroll.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonPayroll.Name = "RadioButtonPayroll"
        Me.RadioButtonPayroll.Size = New System.Drawing.Size(56, 17)
        Me.RadioButtonPayroll.TabIndex = 7
        Me.RadioButtonPayroll.TabStop = True
        Me.RadioButtonPayroll.Text = "Payroll"
        Me.RadioButtonPayroll.UseVisualStyleBackColor = True
        '
        'RadioButtonPDC
        '
        Me.RadioButtonPDC.AutoSize = True
        Me.RadioButtonPDC.Location = New System.Drawing.Point(65, 3)
        Me.RadioButtonPDC.Name = "RadioButtonPDC"
        Me.RadioButtonPDC.Size = New System.Drawing.Size(47, 17)
        Me.RadioButtonPDC.TabIndex = 63
        Me.RadioButtonPDC.TabStop = True
        Me.RadioButtonPDC.Text = "PDC"
        Me.RadioButtonPDC.UseVisualStyleBackColor = True
        '
        'CheckBoxRestructured
        '
        Me.CheckBoxRestructured.AutoSize = True
        Me.CheckBoxRestructured.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxRestructured.Location = New System.Drawing.Point(127, 3)
        Me.CheckBoxRestructured.Name = "CheckBoxRestructured"
        Me.CheckBoxRestructured.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxRestructured.TabIndex = 64
        Me.CheckBoxRestructured.Text = "Restructured"
        Me.CheckBoxRestructured.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.75622!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.24378!))
        Me.TableLayoutPanel13.Controls.Add(Me.TextBoxTotalAmortization, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonCalculateAmort2, 1, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(570, 392)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(221, 29)
        Me.TableLayoutPanel13.TabIndex = 70
        '
        'TextBoxTotalAmortization
        '
        Me.TextBoxTotalAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalAmortization.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalAmortization.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalAmortization.Location = New System.Drawing.Point(0, 2)
        Me.TextBoxTotalAmortization.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalAmortization.Name = "TextBoxTotalAmortization"
        Me.TextBoxTotalAmortization.ReadOnly = True
        Me.TextBoxTotalAmortization.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalAmortization.TabIndex = 67
        Me.TextBoxTotalAmortization.TabStop = False
        Me.TextBoxTotalAmortization.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonCalculateAmort2
        '
        Me.ButtonCalculateAmort2.Location = New System.Drawing.Point(110, 3)
        Me.ButtonCalculateAmort2.Name = "ButtonCalculateAmort2"
        Me.ButtonCalculateAmort2.Size = New System.Drawing.Size(107, 23)
        Me.ButtonCalculateAmort2.TabIndex = 68
        Me.ButtonCalculateAmort2.Text = "Create Amortization"
        Me.ButtonCalculateAmort2.UseVisualStyleBackColor = True
        '
        'TabPageAmortization
        '
        Me.TabPageAmortization.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageAmortization.Location = New System.Drawing.Point(4, 32)
        Me.TabPageAmortization.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageAmortization.Name = "TabPageAmortization"
        Me.TabPageAmortization.Size = New System.Drawing.Size(864, 430)
        Me.TabPageAmortization.TabIndex = 1
        Me.TabPageAmortization.Text = "Amortization"
        Me.TabPageAmortization.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewAmortization, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel7, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel8, 1, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewAmortization
        '
        Me.DataGridViewAmortization.AllowUserToAddRows = False
        Me.DataGridViewAmortization.AllowUserToDeleteRows = False
        Me.DataGridViewAmortization.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAmortization.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridViewAmortization.Location = New System.Drawing.Point(23, 26)
        Me.DataGridViewAmortization.Name = "DataGridViewAmortization"
        Me.DataGridViewAmortization.ReadOnly = True
        Me.DataGridViewAmortization.Size = New System.Drawing.Size(818, 312)
        Me.DataGridViewAmortization.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.ColumnCount = 7
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalService, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalInterest, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalAmort, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalPrincipal, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label25, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(23, 344)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(818, 28)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'TextBoxTotalService
        '
        Me.TextBoxTotalService.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalService.Location = New System.Drawing.Point(383, 3)
        Me.TextBoxTotalService.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalService.Name = "TextBoxTotalService"
        Me.TextBoxTotalService.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalService.TabIndex = 0
        Me.TextBoxTotalService.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalInterest
        '
        Me.TextBoxTotalInterest.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalInterest.Location = New System.Drawing.Point(281, 3)
        Me.TextBoxTotalInterest.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalInterest.Name = "TextBoxTotalInterest"
        Me.TextBoxTotalInterest.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalInterest.TabIndex = 1
        Me.TextBoxTotalInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalAmort
        '
        Me.TextBoxTotalAmort.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalAmort.Location = New System.Drawing.Point(485, 3)
        Me.TextBoxTotalAmort.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalAmort.Name = "TextBoxTotalAmort"
        Me.TextBoxTotalAmort.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalAmort.TabIndex = 3
        Me.TextBoxTotalAmort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalPrincipal
        '
        Me.TextBoxTotalPrincipal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalPrincipal.Location = New System.Drawing.Point(179, 3)
        Me.TextBoxTotalPrincipal.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalPrincipal.Name = "TextBoxTotalPrincipal"
        Me.TextBoxTotalPrincipal.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalPrincipal.TabIndex = 4
        Me.TextBoxTotalPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 6)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(36, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Totals"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.ButtonCalculateAmort, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(23, 378)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(818, 29)
        Me.TableLayoutPanel8.TabIndex = 2
        '
        'ButtonCalculateAmort
        '
        Me.ButtonCalculateAmort.Location = New System.Drawing.Point(695, 3)
        Me.ButtonCalculateAmort.Name = "ButtonCalculateAmort"
        Me.ButtonCalculateAmort.Size = New System.Drawing.Size(120, 23)
        Me.ButtonCalculateAmort.TabIndex = 0
        Me.ButtonCalculateAmort.Text = "Import Amortization"
        Me.ButtonCalculateAmort.UseVisualStyleBackColor = True
        '
        'TabPageOtherDetails
        '
        Me.TabPageOtherDetails.Controls.Add(Me.TableLayoutPanelOtherDetails)
        Me.TabPageOtherDetails.Location = New System.Drawing.Point(4, 32)
        Me.TabPageOtherDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageOtherDetails.Name = "TabPageOtherDetails"
        Me.TabPageOtherDetails.Size = New System.Drawing.Size(864, 430)
        Me.TabPageOtherDetails.TabIndex = 3
        Me.TabPageOtherDetails.Text = "Other Details"
        Me.TabPageOtherDetails.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelOtherDetails
        '
        Me.TableLayoutPanelOtherDetails.AutoSize = True
        Me.TableLayoutPanelOtherDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelOtherDetails.ColumnCount = 7
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 186.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label26, 1, 8)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxNotes, 2, 8)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.CheckBoxLitigation, 2, 6)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label27, 1, 9)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label28, 1, 10)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label29, 1, 11)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.DateTimePickerDateCreated, 2, 9)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.DateTimePickerLastUpdate, 2, 10)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCreatedBy, 2, 11)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxSalary, 2, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxPaySlipdeduction, 2, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label30, 1, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label31, 1, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label32, 1, 1)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Panel3, 1, 5)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label33, 3, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxBankWide, 4, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label8, 3, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxPrincipalForward, 4, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxInterestForward, 4, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCurrentAmortization, 2, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label38, 1, 4)
        Me.TableLayoutPanelOtherDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOtherDetails.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelOtherDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelOtherDetails.Name = "TableLayoutPanelOtherDetails"
        Me.TableLayoutPanelOtherDetails.RowCount = 15
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelOtherDetails.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanelOtherDetails.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(23, 144)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 62)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Notes"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxNotes
        '
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.TextBoxNotes, 4)
        Me.TextBoxNotes.Location = New System.Drawing.Point(170, 144)
        Me.TextBoxNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.Size = New System.Drawing.Size(426, 62)
        Me.TextBoxNotes.TabIndex = 10
        '
        'CheckBoxLitigation
        '
        Me.CheckBoxLitigation.AutoSize = True
        Me.CheckBoxLitigation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxLitigation.Location = New System.Drawing.Point(170, 127)
        Me.CheckBoxLitigation.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLitigation.Name = "CheckBoxLitigation"
        Me.CheckBoxLitigation.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxLitigation.TabIndex = 14
        Me.CheckBoxLitigation.Text = "Litigation"
        Me.CheckBoxLitigation.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(23, 206)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(144, 24)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Date Created"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(23, 230)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(144, 20)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Last Update"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(23, 250)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 24)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "Created by"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DateTimePickerDateCreated
        '
        Me.DateTimePickerDateCreated.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerDateCreated.Enabled = False
        Me.DateTimePickerDateCreated.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateCreated.Location = New System.Drawing.Point(170, 208)
        Me.DateTimePickerDateCreated.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.DateTimePickerDateCreated.Name = "DateTimePickerDateCreated"
        Me.DateTimePickerDateCreated.Size = New System.Drawing.Size(171, 20)
        Me.DateTimePickerDateCreated.TabIndex = 19
        '
        'DateTimePickerLastUpdate
        '
        Me.DateTimePickerLastUpdate.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerLastUpdate.Enabled = False
        Me.DateTimePickerLastUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerLastUpdate.Location = New System.Drawing.Point(170, 230)
        Me.DateTimePickerLastUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.DateTimePickerLastUpdate.Name = "DateTimePickerLastUpdate"
        Me.DateTimePickerLastUpdate.Size = New System.Drawing.Size(171, 20)
        Me.DateTimePickerLastUpdate.TabIndex = 20
        '
        'TextBoxCreatedBy
        '
        Me.TextBoxCreatedBy.BackColor = System.Drawing.Color.White
        Me.TextBoxCreatedBy.Location = New System.Drawing.Point(170, 252)
        Me.TextBoxCreatedBy.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.TextBoxCreatedBy.Name = "TextBoxCreatedBy"
        Me.TextBoxCreatedBy.ReadOnly = True
        Me.TextBoxCreatedBy.Size = New System.Drawing.Size(171, 20)
        Me.TextBoxCreatedBy.TabIndex = 21
        '
        'TextBoxSalary
        '
        Me.TextBoxSalary.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSalary.Location = New System.Drawing.Point(170, 23)
        Me.TextBoxSalary.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxSalary.Name = "TextBoxSalary"
        Me.TextBoxSalary.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxSalary.TabIndex = 22
        Me.TextBoxSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPaySlipdeduction
        '
        Me.TextBoxPaySlipdeduction.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPaySlipdeduction.Location = New System.Drawing.Point(170, 51)
        Me.TextBoxPaySlipdeduction.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxPaySlipdeduction.Name = "TextBoxPaySlipdeduction"
        Me.TextBoxPaySlipdeduction.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxPaySlipdeduction.TabIndex = 23
        Me.TextBoxPaySlipdeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Location = New System.Drawing.Point(23, 21)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(144, 28)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Salary"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Location = New System.Drawing.Point(23, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 28)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Pay Slip Deduction"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Location = New System.Drawing.Point(23, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(144, 13)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "Deduction Percentage:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.Panel3, 5)
        Me.Panel3.Location = New System.Drawing.Point(20, 115)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(724, 2)
        Me.Panel3.TabIndex = 27
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(344, 21)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(114, 28)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "Bank Wide"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxBankWide
        '
        Me.TextBoxBankWide.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBankWide.Location = New System.Drawing.Point(464, 24)
        Me.TextBoxBankWide.Name = "TextBoxBankWide"
        Me.TextBoxBankWide.Size = New System.Drawing.Size(91, 22)
        Me.TextBoxBankWide.TabIndex = 29
        Me.TextBoxBankWide.TabStop = False
        Me.TextBoxBankWide.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(344, 55)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 22)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Principal Fwd Balance"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxPrincipalForward
        '
        Me.TextBoxPrincipalForward.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPrincipalForward.Location = New System.Drawing.Point(464, 52)
        Me.TextBoxPrincipalForward.Name = "TextBoxPrincipalForward"
        Me.TextBoxPrincipalForward.Size = New System.Drawing.Size(91, 22)
        Me.TextBoxPrincipalForward.TabIndex = 31
        Me.TextBoxPrincipalForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(344, 83)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 22)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Interest Fwd Balance"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxInterestForward
        '
        Me.TextBoxInterestForward.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInterestForward.Location = New System.Drawing.Point(464, 80)
        Me.TextBoxInterestForward.Name = "TextBoxInterestForward"
        Me.TextBoxInterestForward.Size = New System.Drawing.Size(91, 22)
        Me.TextBoxInterestForward.TabIndex = 33
        Me.TextBoxInterestForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxCurrentAmortization
        '
        Me.TextBoxCurrentAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxCurrentAmortization.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCurrentAmortization.Location = New System.Drawing.Point(170, 79)
        Me.TextBoxCurrentAmortization.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxCurrentAmortization.Name = "TextBoxCurrentAmortization"
        Me.TextBoxCurrentAmortization.ReadOnly = True
        Me.TextBoxCurrentAmortization.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxCurrentAmortization.TabIndex = 35
        Me.TextBoxCurrentAmortization.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Location = New System.Drawing.Point(23, 77)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(144, 28)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "Current Amortization"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPageNetProceeds
        '
        Me.TabPageNetProceeds.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageNetProceeds.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPageNetProceeds.Location = New System.Drawing.Point(4, 32)
        Me.TabPageNetProceeds.Name = "TabPageNetProceeds"
        Me.TabPageNetProceeds.Size = New System.Drawing.Size(864, 430)
        Me.TabPageNetProceeds.TabIndex = 4
        Me.TabPageNetProceeds.Text = "Net Proceeds"
        Me.TabPageNetProceeds.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dgvTranDet, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel6, 1, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.BackgroundColor = System.Drawing.Color.White
        Me.dgvTranDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTranDet.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.debit2, Me.credit2, Me.idtrandet_netproceed, Me.idtran1, Me.idgl4, Me.idclient, Me.idloan, Me.idaccount_register, Me.idloan_previous})
        DataGridViewCellStyleH19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyleH19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyleH19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyleH19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyleH19.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyleH19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyleH19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyleH19
        Me.dgvTranDet.Location = New System.Drawing.Point(20, 20)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.Size = New System.Drawing.Size(724, 210)
        Me.dgvTranDet.StandardTab = True
        Me.dgvTranDet.TabIndex = 1
        '
        'doc_num_loan
        '
        Me.doc_num_loan.DataPropertyName = "doc_num_loan"
        Me.doc_num_loan.HeaderText = "Loan Ref"
        Me.doc_num_loan.Name = "doc_num_loan"
        Me.doc_num_loan.ReadOnly = True
        Me.doc_num_loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_loan.Width = 75
        '
        'doc_num_ar
        '
        Me.doc_num_ar.DataPropertyName = "doc_num_ar"
        Me.doc_num_ar.HeaderText = "Acct Ref"
        Me.doc_num_ar.Name = "doc_num_ar"
        Me.doc_num_ar.ReadOnly = True
        Me.doc_num_ar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_ar.Width = 75
        '
        'client_code
        '
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        Me.client_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.client_code.Width = 80
        '
        'account_name
        '
        Me.account_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        Me.account_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gl4_code
        '
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl4_code.Width = 60
        '
        'gl4_name
        '
        Me.gl4_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl4_name.DataPropertyName = "gl4_name"
        Me.gl4_name.HeaderText = "Title"
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.ReadOnly = True
        Me.gl4_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'debit
        '
        Me.debit.DataPropertyName = "debit"
        DataGridViewCellStyleH20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH20.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyleH20
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyleH25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH25.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyleH25
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'debit2
        '
        Me.debit2.DataPropertyName = "debit2"
        Me.debit2.HeaderText = "debit2"
        Me.debit2.Name = "debit2"
        Me.debit2.Visible = False
        '
        'credit2
        '
        Me.credit2.DataPropertyName = "credit2"
        Me.credit2.HeaderText = "credit2"
        Me.credit2.Name = "credit2"
        Me.credit2.Visible = False
        '
        'idtrandet_netproceed
        '
        Me.idtrandet_netproceed.DataPropertyName = "idtrandet_netproceed"
        Me.idtrandet_netproceed.HeaderText = "idtrandet_netproceed"
        Me.idtrandet_netproceed.Name = "idtrandet_netproceed"
        Me.idtrandet_netproceed.Visible = False
        '
        'idtran1
        '
        Me.idtran1.DataPropertyName = "idtran"
        Me.idtran1.HeaderText = "idtran"
        Me.idtran1.Name = "idtran1"
        Me.idtran1.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.Visible = False
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.Visible = False
        '
        'idloan
        '
        Me.idloan.DataPropertyName = "idloan"
        Me.idloan.HeaderText = "idloan"
        Me.idloan.Name = "idloan"
        Me.idloan.Visible = False
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.Visible = False
        '
        'idloan_previous
        '
        Me.idloan_previous.DataPropertyName = "idloan_previous"
        Me.idloan_previous.HeaderText = "idloan_previous"
        Me.idloan_previous.Name = "idloan_previous"
        Me.idloan_previous.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 10
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCompute, 9, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonDeleteAll, 6, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonDeleteItem, 6, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonOutstandingLoan, 8, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxTotalCredit, 9, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxTotalDebit, 8, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxNetProceeds, 9, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 8, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label34, 7, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonBank, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxBank, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCheckNumber, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxCheckNumber, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCheckVoucher, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxCVDocNum, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonDeleteVoucher, 4, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonViewVoucher, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label39, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label40, 6, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonSelectDocNumber, 1, 3)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(23, 310)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(818, 117)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'ButtonCompute
        '
        Me.ButtonCompute.Location = New System.Drawing.Point(715, 91)
        Me.ButtonCompute.Name = "ButtonCompute"
        Me.ButtonCompute.Size = New System.Drawing.Size(100, 23)
        Me.ButtonCompute.TabIndex = 0
        Me.ButtonCompute.Text = "Compute"
        Me.ButtonCompute.UseVisualStyleBackColor = True
        '
        'ButtonDeleteAll
        '
        Me.ButtonDeleteAll.Location = New System.Drawing.Point(484, 91)
        Me.ButtonDeleteAll.Name = "ButtonDeleteAll"
        Me.ButtonDeleteAll.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeleteAll.TabIndex = 7
        Me.ButtonDeleteAll.Text = "Delete All"
        Me.ButtonDeleteAll.UseVisualStyleBackColor = True
        '
        'ButtonDeleteItem
        '
        Me.ButtonDeleteItem.Location = New System.Drawing.Point(484, 62)
        Me.ButtonDeleteItem.Name = "ButtonDeleteItem"
        Me.ButtonDeleteItem.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeleteItem.TabIndex = 2
        Me.ButtonDeleteItem.Text = "Delete Item"
        Me.ButtonDeleteItem.UseVisualStyleBackColor = True
        '
        'ButtonOutstandingLoan
        '
        Me.ButtonOutstandingLoan.Location = New System.Drawing.Point(607, 91)
        Me.ButtonOutstandingLoan.Name = "ButtonOutstandingLoan"
        Me.ButtonOutstandingLoan.Size = New System.Drawing.Size(102, 23)
        Me.ButtonOutstandingLoan.TabIndex = 3
        Me.ButtonOutstandingLoan.Text = "Outstanding Loan"
        Me.ButtonOutstandingLoan.UseVisualStyleBackColor = True
        '
        'TextBoxTotalCredit
        '
        Me.TextBoxTotalCredit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCredit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(715, 33)
        Me.TextBoxTotalCredit.Name = "TextBoxTotalCredit"
        Me.TextBoxTotalCredit.ReadOnly = True
        Me.TextBoxTotalCredit.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalCredit.TabIndex = 5
        Me.TextBoxTotalCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(607, 33)
        Me.TextBoxTotalDebit.Name = "TextBoxTotalDebit"
        Me.TextBoxTotalDebit.ReadOnly = True
        Me.TextBoxTotalDebit.Size = New System.Drawing.Size(102, 22)
        Me.TextBoxTotalDebit.TabIndex = 6
        Me.TextBoxTotalDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxNetProceeds
        '
        Me.TextBoxNetProceeds.BackColor = System.Drawing.Color.White
        Me.TextBoxNetProceeds.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNetProceeds.ForeColor = System.Drawing.Color.Red
        Me.TextBoxNetProceeds.Location = New System.Drawing.Point(715, 62)
        Me.TextBoxNetProceeds.Name = "TextBoxNetProceeds"
        Me.TextBoxNetProceeds.ReadOnly = True
        Me.TextBoxNetProceeds.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxNetProceeds.TabIndex = 1
        Me.TextBoxNetProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(607, 65)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Net Proceeds"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(565, 36)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 13)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Totals"
        '
        'ButtonBank
        '
        Me.ButtonBank.Location = New System.Drawing.Point(146, 33)
        Me.ButtonBank.Name = "ButtonBank"
        Me.ButtonBank.Size = New System.Drawing.Size(103, 23)
        Me.ButtonBank.TabIndex = 11
        Me.ButtonBank.Text = "Bank"
        Me.ButtonBank.UseVisualStyleBackColor = True
        '
        'TextBoxBank
        '
        Me.TextBoxBank.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel6.SetColumnSpan(Me.TextBoxBank, 2)
        Me.TextBoxBank.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBank.Location = New System.Drawing.Point(255, 33)
        Me.TextBoxBank.Name = "TextBoxBank"
        Me.TextBoxBank.ReadOnly = True
        Me.TextBoxBank.Size = New System.Drawing.Size(203, 22)
        Me.TextBoxBank.TabIndex = 14
        '
        'ButtonCheckNumber
        '
        Me.ButtonCheckNumber.Location = New System.Drawing.Point(146, 62)
        Me.ButtonCheckNumber.Name = "ButtonCheckNumber"
        Me.ButtonCheckNumber.Size = New System.Drawing.Size(103, 23)
        Me.ButtonCheckNumber.TabIndex = 12
        Me.ButtonCheckNumber.Text = "Check Number"
        Me.ButtonCheckNumber.UseVisualStyleBackColor = True
        '
        'TextBoxCheckNumber
        '
        Me.TextBoxCheckNumber.BackColor = System.Drawing.Color.White
        Me.TextBoxCheckNumber.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCheckNumber.Location = New System.Drawing.Point(255, 62)
        Me.TextBoxCheckNumber.Name = "TextBoxCheckNumber"
        Me.TextBoxCheckNumber.ReadOnly = True
        Me.TextBoxCheckNumber.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxCheckNumber.TabIndex = 13
        '
        'ButtonCheckVoucher
        '
        Me.ButtonCheckVoucher.Location = New System.Drawing.Point(146, 91)
        Me.ButtonCheckVoucher.Name = "ButtonCheckVoucher"
        Me.ButtonCheckVoucher.Size = New System.Drawing.Size(103, 23)
        Me.ButtonCheckVoucher.TabIndex = 9
        Me.ButtonCheckVoucher.Text = "Create Voucher"
        Me.ButtonCheckVoucher.UseVisualStyleBackColor = True
        '
        'TextBoxCVDocNum
        '
        Me.TextBoxCVDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxCVDocNum.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCVDocNum.Location = New System.Drawing.Point(255, 91)
        Me.TextBoxCVDocNum.Name = "TextBoxCVDocNum"
        Me.TextBoxCVDocNum.ReadOnly = True
        Me.TextBoxCVDocNum.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxCVDocNum.TabIndex = 10
        '
        'ButtonDeleteVoucher
        '
        Me.ButtonDeleteVoucher.Location = New System.Drawing.Point(361, 91)
        Me.ButtonDeleteVoucher.Name = "ButtonDeleteVoucher"
        Me.ButtonDeleteVoucher.Size = New System.Drawing.Size(97, 23)
        Me.ButtonDeleteVoucher.TabIndex = 17
        Me.ButtonDeleteVoucher.Text = "Delete Voucher"
        Me.ButtonDeleteVoucher.UseVisualStyleBackColor = True
        '
        'ButtonViewVoucher
        '
        Me.ButtonViewVoucher.Location = New System.Drawing.Point(361, 62)
        Me.ButtonViewVoucher.Name = "ButtonViewVoucher"
        Me.ButtonViewVoucher.Size = New System.Drawing.Size(97, 23)
        Me.ButtonViewVoucher.TabIndex = 16
        Me.ButtonViewVoucher.Text = "View Voucher"
        Me.ButtonViewVoucher.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label39, 2)
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(146, 6)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(112, 19)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "Check Voucher:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label40, 2)
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(484, 6)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(103, 19)
        Me.Label40.TabIndex = 19
        Me.Label40.Text = "Net Proceeds:"
        '
        'ButtonSelectDocNumber
        '
        Me.ButtonSelectDocNumber.Location = New System.Drawing.Point(26, 91)
        Me.ButtonSelectDocNumber.Name = "ButtonSelectDocNumber"
        Me.ButtonSelectDocNumber.Size = New System.Drawing.Size(114, 23)
        Me.ButtonSelectDocNumber.TabIndex = 20
        Me.ButtonSelectDocNumber.Text = "Select Doc Number"
        Me.ButtonSelectDocNumber.UseVisualStyleBackColor = True
        '
        'TabPagePDC
        '
        Me.TabPagePDC.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPagePDC.Location = New System.Drawing.Point(4, 32)
        Me.TabPagePDC.Name = "TabPagePDC"
        Me.TabPagePDC.Size = New System.Drawing.Size(864, 430)
        Me.TabPagePDC.TabIndex = 6
        Me.TabPagePDC.Text = "PDC"
        Me.TabPagePDC.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.DataGridViewPDC, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel11, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel12, 1, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'DataGridViewPDC
        '
        Me.DataGridViewPDC.AllowUserToAddRows = False
        Me.DataGridViewPDC.AllowUserToDeleteRows = False
        Me.DataGridViewPDC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewPDC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPDC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pay_no, Me.bankname, Me.bank_account, Me.check_number, Me.check_amount, Me.principal, Me.interest, Me.service_fee, Me.idloan1, Me.idbank1, Me.idpdc})
        Me.DataGridViewPDC.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewPDC.Name = "DataGridViewPDC"
        Me.DataGridViewPDC.Size = New System.Drawing.Size(818, 225)
        Me.DataGridViewPDC.TabIndex = 0
        '
        'pay_no
        '
        Me.pay_no.DataPropertyName = "pay_no"
        Me.pay_no.HeaderText = "Pay No."
        Me.pay_no.Name = "pay_no"
        Me.pay_no.ReadOnly = True
        Me.pay_no.Width = 30
        '
        'bankname
        '
        Me.bankname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.bankname.DataPropertyName = "bankname"
        Me.bankname.HeaderText = "Bank"
        Me.bankname.MaxInputLength = 45
        Me.bankname.Name = "bankname"
        Me.bankname.ReadOnly = True
        '
        'bank_account
        '
        Me.bank_account.DataPropertyName = "bank_account"
        Me.bank_account.HeaderText = "Bank Account"
        Me.bank_account.MaxInputLength = 45
        Me.bank_account.Name = "bank_account"
        '
        'check_number
        '
        Me.check_number.DataPropertyName = "check_number"
        DataGridViewCellStyleH2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_number.DefaultCellStyle = DataGridViewCellStyleH2
        Me.check_number.HeaderText = "Check Number"
        Me.check_number.MaxInputLength = 45
        Me.check_number.Name = "check_number"
        Me.check_number.Width = 80
        '
        'check_amount
        '
        Me.check_amount.DataPropertyName = "check_amount"
        DataGridViewCellStyleH3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH3.Format = "n2"
        Me.check_amount.DefaultCellStyle = DataGridViewCellStyleH3
        Me.check_amount.HeaderText = "Check Amount"
        Me.check_amount.Name = "check_amount"
        Me.check_amount.ReadOnly = True
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        DataGridViewCellStyleH4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH4.Format = "n2"
        Me.principal.DefaultCellStyle = DataGridViewCellStyleH4
        Me.principal.HeaderText = "Principal"
        Me.principal.MaxInputLength = 15
        Me.principal.Name = "principal"
        Me.principal.Width = 80
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        DataGridViewCellStyleH5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH5.Format = "n2"
        Me.interest.DefaultCellStyle = DataGridViewCellStyleH5
        Me.interest.HeaderText = "Interest"
        Me.interest.MaxInputLength = 15
        Me.interest.Name = "interest"
        Me.interest.Width = 80
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        DataGridViewCellStyleH6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH6.Format = "n2"
        Me.service_fee.DefaultCellStyle = DataGridViewCellStyleH6
        Me.service_fee.HeaderText = "Service Fee"
        Me.service_fee.MaxInputLength = 10
        Me.service_fee.Name = "service_fee"
        Me.service_fee.Width = 80
        '
        'idloan1
        '
        Me.idloan1.DataPropertyName = "idloan"
        Me.idloan1.HeaderText = "idloan"
        Me.idloan1.Name = "idloan1"
        Me.idloan1.ReadOnly = True
        Me.idloan1.Visible = False
        '
        'idbank1
        '
        Me.idbank1.DataPropertyName = "idbank"
        Me.idbank1.HeaderText = "idbank1"
        Me.idbank1.Name = "idbank1"
        Me.idbank1.ReadOnly = True
        Me.idbank1.Visible = False
        '
        'idpdc
        '
        Me.idpdc.DataPropertyName = "idpdc"
        Me.idpdc.HeaderText = "idpdc"
        Me.idpdc.Name = "idpdc"
        Me.idpdc.Visible = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label41, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonSelectBank, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxBankName, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxBankAccount, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonCreatePDC, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label42, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxCheckNumberPDC, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonAddCheck, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label45, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxNumberCheckToIssue, 1, 3)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(23, 314)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 4
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(503, 113)
        Me.TableLayoutPanel11.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 35)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 13)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Set Bank Account"
        '
        'ButtonSelectBank
        '
        Me.ButtonSelectBank.Location = New System.Drawing.Point(3, 3)
        Me.ButtonSelectBank.Name = "ButtonSelectBank"
        Me.ButtonSelectBank.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSelectBank.TabIndex = 1
        Me.ButtonSelectBank.Text = "Select Bank"
        Me.ButtonSelectBank.UseVisualStyleBackColor = True
        '
        'TextBoxBankName
        '
        Me.TextBoxBankName.BackColor = System.Drawing.Color.White
        Me.TextBoxBankName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBankName.Location = New System.Drawing.Point(126, 3)
        Me.TextBoxBankName.Name = "TextBoxBankName"
        Me.TextBoxBankName.ReadOnly = True
        Me.TextBoxBankName.Size = New System.Drawing.Size(202, 22)
        Me.TextBoxBankName.TabIndex = 3
        '
        'TextBoxBankAccount
        '
        Me.TextBoxBankAccount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBankAccount.Location = New System.Drawing.Point(126, 32)
        Me.TextBoxBankAccount.Name = "TextBoxBankAccount"
        Me.TextBoxBankAccount.Size = New System.Drawing.Size(202, 22)
        Me.TextBoxBankAccount.TabIndex = 4
        '
        'ButtonCreatePDC
        '
        Me.ButtonCreatePDC.Location = New System.Drawing.Point(334, 3)
        Me.ButtonCreatePDC.Name = "ButtonCreatePDC"
        Me.ButtonCreatePDC.Size = New System.Drawing.Size(96, 23)
        Me.ButtonCreatePDC.TabIndex = 0
        Me.ButtonCreatePDC.Text = "Create PDC"
        Me.ButtonCreatePDC.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 64)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(117, 13)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Starting Check Number"
        '
        'TextBoxCheckNumberPDC
        '
        Me.TextBoxCheckNumberPDC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCheckNumberPDC.Location = New System.Drawing.Point(126, 61)
        Me.TextBoxCheckNumberPDC.Name = "TextBoxCheckNumberPDC"
        Me.TextBoxCheckNumberPDC.Size = New System.Drawing.Size(202, 22)
        Me.TextBoxCheckNumberPDC.TabIndex = 7
        '
        'ButtonAddCheck
        '
        Me.ButtonAddCheck.Location = New System.Drawing.Point(334, 32)
        Me.ButtonAddCheck.Name = "ButtonAddCheck"
        Me.ButtonAddCheck.Size = New System.Drawing.Size(96, 23)
        Me.ButtonAddCheck.TabIndex = 8
        Me.ButtonAddCheck.Text = "Add Check"
        Me.ButtonAddCheck.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 92)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(95, 13)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "Number of Checks"
        '
        'TextBoxNumberCheckToIssue
        '
        Me.TextBoxNumberCheckToIssue.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumberCheckToIssue.Location = New System.Drawing.Point(126, 89)
        Me.TextBoxNumberCheckToIssue.Name = "TextBoxNumberCheckToIssue"
        Me.TextBoxNumberCheckToIssue.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxNumberCheckToIssue.TabIndex = 10
        Me.TextBoxNumberCheckToIssue.Text = "1"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label43, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label44, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.TextBoxNumberOfChecks, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.TextBoxTotalPDC, 1, 1)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(23, 257)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(212, 51)
        Me.TableLayoutPanel12.TabIndex = 2
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Number of Checks"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(70, 13)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Total Checks"
        '
        'TextBoxNumberOfChecks
        '
        Me.TextBoxNumberOfChecks.BackColor = System.Drawing.Color.White
        Me.TextBoxNumberOfChecks.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumberOfChecks.Location = New System.Drawing.Point(109, 3)
        Me.TextBoxNumberOfChecks.Name = "TextBoxNumberOfChecks"
        Me.TextBoxNumberOfChecks.ReadOnly = True
        Me.TextBoxNumberOfChecks.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxNumberOfChecks.TabIndex = 2
        Me.TextBoxNumberOfChecks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalPDC
        '
        Me.TextBoxTotalPDC.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalPDC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalPDC.Location = New System.Drawing.Point(109, 28)
        Me.TextBoxTotalPDC.Name = "TextBoxTotalPDC"
        Me.TextBoxTotalPDC.ReadOnly = True
        Me.TextBoxTotalPDC.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalPDC.TabIndex = 3
        Me.TextBoxTotalPDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageCoMaker
        '
        Me.TabPageCoMaker.Controls.Add(Me.TableLayoutPanelCoMaker)
        Me.TabPageCoMaker.Location = New System.Drawing.Point(4, 32)
        Me.TabPageCoMaker.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageCoMaker.Name = "TabPageCoMaker"
        Me.TabPageCoMaker.Size = New System.Drawing.Size(864, 430)
        Me.TabPageCoMaker.TabIndex = 2
        Me.TabPageCoMaker.Text = "Co-Maker"
        Me.TabPageCoMaker.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCoMaker
        '
        Me.TableLayoutPanelCoMaker.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelCoMaker.ColumnCount = 3
        Me.TableLayoutPanelCoMaker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCoMaker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCoMaker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCoMaker.Controls.Add(Me.DataGridViewCoMaker, 1, 1)
        Me.TableLayoutPanelCoMaker.Controls.Add(Me.BindingNavigatorComaker, 1, 2)
        Me.TableLayoutPanelCoMaker.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCoMaker.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCoMaker.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCoMaker.Name = "TableLayoutPanelCoMaker"
        Me.TableLayoutPanelCoMaker.RowCount = 4
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCoMaker.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanelCoMaker.TabIndex = 0
        '
        'DataGridViewCoMaker
        '
        Me.DataGridViewCoMaker.AllowUserToAddRows = False
        Me.DataGridViewCoMaker.AllowUserToDeleteRows = False
        Me.DataGridViewCoMaker.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCoMaker.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewCoMaker.Name = "DataGridViewCoMaker"
        Me.DataGridViewCoMaker.Size = New System.Drawing.Size(718, 232)
        Me.DataGridViewCoMaker.TabIndex = 0
        '
        'BindingNavigatorComaker
        '
        Me.BindingNavigatorComaker.AddNewItem = Nothing
        Me.BindingNavigatorComaker.BackColor = System.Drawing.Color.White
        Me.BindingNavigatorComaker.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorComaker.DeleteItem = Nothing
        Me.BindingNavigatorComaker.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.ToolStripButtonDelete, Me.BindingNavigatorSeparator2, Me.ToolStripButtonAddComaker})
        Me.BindingNavigatorComaker.Location = New System.Drawing.Point(20, 258)
        Me.BindingNavigatorComaker.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorComaker.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorComaker.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorComaker.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorComaker.Name = "BindingNavigatorComaker"
        Me.BindingNavigatorComaker.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorComaker.Size = New System.Drawing.Size(824, 25)
        Me.BindingNavigatorComaker.TabIndex = 1
        Me.BindingNavigatorComaker.Text = "BindingNavigatorCoMaker"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'ToolStripButtonDelete
        '
        Me.ToolStripButtonDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDelete.Name = "ToolStripButtonDelete"
        Me.ToolStripButtonDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDelete.Text = "Delete"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAddComaker
        '
        Me.ToolStripButtonAddComaker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddComaker.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddComaker.Name = "ToolStripButtonAddComaker"
        Me.ToolStripButtonAddComaker.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripButtonAddComaker.Text = "Add"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxClientCode2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxClientName2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxLoanNumber2, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxClosed, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxPosted, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxTotalLoanAmount, 4, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 25)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(872, 53)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TextBoxClientCode2
        '
        Me.TextBoxClientCode2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientCode2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientCode2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode2.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCode2.Location = New System.Drawing.Point(24, 6)
        Me.TextBoxClientCode2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientCode2.Name = "TextBoxClientCode2"
        Me.TextBoxClientCode2.ReadOnly = True
        Me.TextBoxClientCode2.Size = New System.Drawing.Size(100, 16)
        Me.TextBoxClientCode2.TabIndex = 1
        Me.TextBoxClientCode2.TabStop = False
        '
        'TextBoxClientName2
        '
        Me.TextBoxClientName2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientName2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientName2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientName2.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientName2.Location = New System.Drawing.Point(132, 6)
        Me.TextBoxClientName2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientName2.Name = "TextBoxClientName2"
        Me.TextBoxClientName2.ReadOnly = True
        Me.TextBoxClientName2.Size = New System.Drawing.Size(300, 16)
        Me.TextBoxClientName2.TabIndex = 2
        Me.TextBoxClientName2.TabStop = False
        '
        'TextBoxLoanNumber2
        '
        Me.TextBoxLoanNumber2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxLoanNumber2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxLoanNumber2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLoanNumber2.ForeColor = System.Drawing.Color.Red
        Me.TextBoxLoanNumber2.Location = New System.Drawing.Point(543, 6)
        Me.TextBoxLoanNumber2.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxLoanNumber2.Name = "TextBoxLoanNumber2"
        Me.TextBoxLoanNumber2.ReadOnly = True
        Me.TextBoxLoanNumber2.Size = New System.Drawing.Size(132, 16)
        Me.TextBoxLoanNumber2.TabIndex = 4
        Me.TextBoxLoanNumber2.TabStop = False
        Me.TextBoxLoanNumber2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxClosed.Location = New System.Drawing.Point(685, 4)
        Me.CheckBoxClosed.Margin = New System.Windows.Forms.Padding(6, 4, 0, 0)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.Size = New System.Drawing.Size(58, 17)
        Me.CheckBoxClosed.TabIndex = 46
        Me.CheckBoxClosed.TabStop = False
        Me.CheckBoxClosed.Text = "Closed"
        Me.CheckBoxClosed.UseVisualStyleBackColor = True
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.AutoSize = True
        Me.CheckBoxPosted.Location = New System.Drawing.Point(685, 32)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(6, 4, 0, 4)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxPosted.TabIndex = 45
        Me.CheckBoxPosted.TabStop = False
        Me.CheckBoxPosted.Text = "Posted (F5)"
        Me.CheckBoxPosted.UseVisualStyleBackColor = True
        '
        'TextBoxTotalLoanAmount
        '
        Me.TextBoxTotalLoanAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxTotalLoanAmount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTotalLoanAmount.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TextBoxTotalLoanAmount.ForeColor = System.Drawing.Color.Red
        Me.TextBoxTotalLoanAmount.Location = New System.Drawing.Point(542, 34)
        Me.TextBoxTotalLoanAmount.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextBoxTotalLoanAmount.Name = "TextBoxTotalLoanAmount"
        Me.TextBoxTotalLoanAmount.ReadOnly = True
        Me.TextBoxTotalLoanAmount.Size = New System.Drawing.Size(133, 16)
        Me.TextBoxTotalLoanAmount.TabIndex = 50
        Me.TextBoxTotalLoanAmount.TabStop = False
        Me.TextBoxTotalLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "doc_num_loan"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Loan Ref"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "doc_num_ar"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Acct Ref"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "gl4_name"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "debit"
        DataGridViewCellStyleH7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH7.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyleH7
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyleH8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH8.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyleH8
        Me.DataGridViewTextBoxColumn8.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "idtrandet_netproceed"
        Me.DataGridViewTextBoxColumn9.HeaderText = "idtrandet_netproceed"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn10.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn11.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn12.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "idloan"
        Me.DataGridViewTextBoxColumn13.HeaderText = "idloan"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn14.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn15.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn16.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn17.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "pay_no"
        Me.DataGridViewTextBoxColumn18.HeaderText = "pay_number"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 50
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "bankname"
        Me.DataGridViewTextBoxColumn19.HeaderText = "check_date"
        Me.DataGridViewTextBoxColumn19.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "bank_account"
        Me.DataGridViewTextBoxColumn20.HeaderText = "principal"
        Me.DataGridViewTextBoxColumn20.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'CalendarColumn1
        '
        Me.CalendarColumn1.DataPropertyName = "check_date"
        DataGridViewCellStyleH9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CalendarColumn1.DefaultCellStyle = DataGridViewCellStyleH9
        Me.CalendarColumn1.HeaderText = "Check Date"
        Me.CalendarColumn1.Name = "CalendarColumn1"
        Me.CalendarColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalendarColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CalendarColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "check_date"
        DataGridViewCellStyleH10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyleH10
        Me.DataGridViewTextBoxColumn21.HeaderText = "interest"
        Me.DataGridViewTextBoxColumn21.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "check_number"
        DataGridViewCellStyleH11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyleH11
        Me.DataGridViewTextBoxColumn22.HeaderText = "service_fee"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 80
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "check_amount"
        DataGridViewCellStyleH12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH12.Format = "n2"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyleH12
        Me.DataGridViewTextBoxColumn23.HeaderText = "check_amount"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 80
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "principal"
        DataGridViewCellStyleH13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH13.Format = "n2"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyleH13
        Me.DataGridViewTextBoxColumn24.HeaderText = "Service Fee"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 80
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "interest"
        DataGridViewCellStyleH14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyleH14.Format = "n2"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyleH14
        Me.DataGridViewTextBoxColumn25.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Visible = False
        Me.DataGridViewTextBoxColumn25.Width = 80
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "idloan"
        Me.DataGridViewTextBoxColumn26.HeaderText = "idbank1"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "idbank"
        Me.DataGridViewTextBoxColumn27.HeaderText = "idbank1"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Visible = False
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "idpdc"
        Me.DataGridViewTextBoxColumn28.HeaderText = "idpdc"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Visible = False
        '
        'CheckBoxNocheck
        '
        Me.CheckBoxNocheck.AutoSize = True
        Me.CheckBoxNocheck.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CheckBoxNocheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxNocheck.Location = New System.Drawing.Point(25, 74)
        Me.CheckBoxNocheck.Name = "CheckBoxNocheck"
        Me.CheckBoxNocheck.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxNocheck.TabIndex = 21
        Me.CheckBoxNocheck.Text = "No Check"
        Me.CheckBoxNocheck.UseVisualStyleBackColor = True
        Me.TableLayoutPanel6.Controls.Add(Me.CheckBoxNocheck, 1, 2)
        '
        'frmLoanApplicationBenefitsDeduction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 601)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmLoanApplicationBenefitsDeduction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Loan Application - With Benefits Deduction"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControlLoanApplication.ResumeLayout(False)
        Me.TabPageLoanApplication.ResumeLayout(False)
        Me.TabPageLoanApplication.PerformLayout()
        Me.TableLayoutPanelLoanApplication.ResumeLayout(False)
        Me.TableLayoutPanelLoanApplication.PerformLayout()
        Me.TableLayoutPanelAddon.ResumeLayout(False)
        Me.TableLayoutPanelAddon.PerformLayout()
        Me.TableLayoutPanelStraight.ResumeLayout(False)
        Me.TableLayoutPanelStraight.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TabPageAmortization.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DataGridViewAmortization, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TabPageOtherDetails.ResumeLayout(False)
        Me.TabPageOtherDetails.PerformLayout()
        Me.TableLayoutPanelOtherDetails.ResumeLayout(False)
        Me.TableLayoutPanelOtherDetails.PerformLayout()
        Me.TabPageNetProceeds.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPagePDC.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.DataGridViewPDC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TabPageCoMaker.ResumeLayout(False)
        Me.TableLayoutPanelCoMaker.ResumeLayout(False)
        Me.TableLayoutPanelCoMaker.PerformLayout()
        CType(Me.DataGridViewCoMaker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorComaker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorComaker.ResumeLayout(False)
        Me.BindingNavigatorComaker.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
End Class
