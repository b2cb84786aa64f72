Partial Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.ButtonRefresh = New System.Windows.Forms.Button
        Me.ButtonHelp = New System.Windows.Forms.Button
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox
        Me.ButtonStartingNumber = New System.Windows.Forms.Button
        Me.ButtonPrintStatement = New System.Windows.Forms.Button
        Me.ButtonPromissory = New System.Windows.Forms.Button
        Me.ButtonPrintLoan = New System.Windows.Forms.Button
        Me.ButtonPost = New System.Windows.Forms.Button
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.ButtonSetDate = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TabControlLoanApplication = New System.Windows.Forms.TabControl
        Me.TabPageLoanApplication = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelLoanApplication = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxLoanNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.DateTimePickerDateGranted = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerFirstPayment = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerMaturityDate = New System.Windows.Forms.DateTimePicker
        Me.TextBoxAmortization = New System.Windows.Forms.TextBox
        Me.TextBoxPrincipal = New System.Windows.Forms.TextBox
        Me.TextBoxInterest = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxServiceFee = New System.Windows.Forms.TextBox
        Me.TextBoxServiceFeeRate = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelInterestType = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBoxInterestRate = New System.Windows.Forms.TextBox
        Me.TextBoxNumberPayment = New System.Windows.Forms.TextBox
        Me.ComboBoxModePayment = New System.Windows.Forms.ComboBox
        Me.ButtonSelectClient = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxClientName = New System.Windows.Forms.TextBox
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TableLayoutPanelAddon = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButtonAddOn1 = New System.Windows.Forms.RadioButton
        Me.RadioButtonDeductedInAdvance1 = New System.Windows.Forms.RadioButton
        Me.CheckBoxServiceFeeAddOn = New System.Windows.Forms.CheckBox
        Me.CheckBoxServiceFeeAmortize = New System.Windows.Forms.CheckBox
        Me.DateTimePickerDocDate = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanelStraight = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButtonStraight = New System.Windows.Forms.RadioButton
        Me.CheckBoxDeclining = New System.Windows.Forms.CheckBox
        Me.RadioButtonDiminishing = New System.Windows.Forms.RadioButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TextBoxServiceFeeFixAmt = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.TextBoxLoanAmount = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBoxLoanType = New System.Windows.Forms.ComboBox
        Me.LabelTerms = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxTerms = New System.Windows.Forms.TextBox
        Me.ComboBoxChargesType1 = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButtonPayroll = New System.Windows.Forms.RadioButton
        Me.RadioButtonPDC = New System.Windows.Forms.RadioButton
        Me.CheckBoxRestructured = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxTotalAmortization = New System.Windows.Forms.TextBox
        Me.ButtonCalculateAmort2 = New System.Windows.Forms.Button
        Me.CheckBoxOverrideAmort = New System.Windows.Forms.CheckBox
        Me.CheckBoxCancelled = New System.Windows.Forms.CheckBox
        Me.CheckBoxVariableDates = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1stHalf = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox2ndHalf = New System.Windows.Forms.TextBox
        Me.RadioButtonFirstPayment = New System.Windows.Forms.RadioButton
        Me.RadioButtonDateGranted = New System.Windows.Forms.RadioButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.TabPageAmortization = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewAmortization = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxTotalService = New System.Windows.Forms.TextBox
        Me.TextBoxTotalInterest = New System.Windows.Forms.TextBox
        Me.TextBoxTotalAmort = New System.Windows.Forms.TextBox
        Me.TextBoxTotalPrincipal = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonCalculateAmort = New System.Windows.Forms.Button
        Me.TabPageNetProceeds = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.dgvTranDet = New System.Windows.Forms.DataGridView
        Me.doc_num_loan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.doc_num_ar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.debit2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.credit2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idtrandet_netproceed = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idtran1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idloan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idloan_previous = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonCompute = New System.Windows.Forms.Button
        Me.ButtonDeleteAll = New System.Windows.Forms.Button
        Me.ButtonDeleteItem = New System.Windows.Forms.Button
        Me.ButtonOutstandingLoan = New System.Windows.Forms.Button
        Me.TextBoxTotalCredit = New System.Windows.Forms.TextBox
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox
        Me.TextBoxNetProceeds = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.ButtonBank = New System.Windows.Forms.Button
        Me.TextBoxBank = New System.Windows.Forms.TextBox
        Me.ButtonCheckNumber = New System.Windows.Forms.Button
        Me.TextBoxCheckNumber = New System.Windows.Forms.TextBox
        Me.TextBoxCVDocNum = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.CheckBoxNocheck = New System.Windows.Forms.CheckBox
        Me.ButtonSelectDocNumber = New System.Windows.Forms.Button
        Me.ButtonCheckVoucher = New System.Windows.Forms.Button
        Me.ButtonCreditAccount = New System.Windows.Forms.Button
        Me.ButtonDeleteVoucher = New System.Windows.Forms.Button
        Me.ButtonViewVoucher = New System.Windows.Forms.Button
        Me.TabPageOtherDetails = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelOtherDetails = New System.Windows.Forms.TableLayoutPanel
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBoxNotes = New System.Windows.Forms.TextBox
        Me.CheckBoxLitigation = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.DateTimePickerDateCreated = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerLastUpdate = New System.Windows.Forms.DateTimePicker
        Me.TextBoxCreatedBy = New System.Windows.Forms.TextBox
        Me.TextBoxSalary = New System.Windows.Forms.TextBox
        Me.TextBoxPaySlipdeduction = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBoxBankWide = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxPrincipalForward = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxInterestForward = New System.Windows.Forms.TextBox
        Me.TextBoxCurrentAmortization = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TabPagePDC = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewPDC = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.Label41 = New System.Windows.Forms.Label
        Me.ButtonSelectBank = New System.Windows.Forms.Button
        Me.TextBoxBankName = New System.Windows.Forms.TextBox
        Me.TextBoxBankAccount = New System.Windows.Forms.TextBox
        Me.ButtonCreatePDC = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.TextBoxCheckNumberPDC = New System.Windows.Forms.TextBox
        Me.ButtonAddCheck = New System.Windows.Forms.Button
        Me.Label45 = New System.Windows.Forms.Label
        Me.TextBoxNumberCheckToIssue = New System.Windows.Forms.TextBox
        Me.ButtonDeleteItemCheck = New System.Windows.Forms.Button
        Me.CheckBoxDeleteMultiSelect = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.TextBoxNumberOfChecks = New System.Windows.Forms.TextBox
        Me.TextBoxTotalPDC = New System.Windows.Forms.TextBox
        Me.TabPageCoMaker = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelCoMaker = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewCoMaker = New System.Windows.Forms.DataGridView
        Me.BindingNavigatorComaker = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonDelete = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonAddComaker = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxClientCode2 = New System.Windows.Forms.TextBox
        Me.TextBoxClientName2 = New System.Windows.Forms.TextBox
        Me.CheckBoxClosed = New System.Windows.Forms.CheckBox
        Me.TextBoxLoanNumber2 = New System.Windows.Forms.TextBox
        Me.TextBoxTotalLoanAmount = New System.Windows.Forms.TextBox
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox
        Me.CheckBoxReleased = New System.Windows.Forms.CheckBox
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pay_no = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bankname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bank_account = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.check_number = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.check_amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.principal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.interest = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.service_fee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idloan1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idbank1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idpdc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.check_date1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControlLoanApplication.SuspendLayout()
        Me.TabPageLoanApplication.SuspendLayout()
        Me.TableLayoutPanelLoanApplication.SuspendLayout()
        Me.TableLayoutPanelAddon.SuspendLayout()
        Me.TableLayoutPanelStraight.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TabPageAmortization.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataGridViewAmortization, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPageNetProceeds.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPageOtherDetails.SuspendLayout()
        Me.TableLayoutPanelOtherDetails.SuspendLayout()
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
        Me.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 667)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 8, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 6, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 7, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAdd, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRefresh, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonHelp, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxStartingNumber, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStartingNumber, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintStatement, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPromissory, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintLoan, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPost, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSetDate, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 570)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(940, 97)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(807, 49)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(106, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSave.Location = New System.Drawing.Point(583, 49)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(106, 35)
        Me.ButtonSave.TabIndex = 14
        Me.ButtonSave.Text = "Save Ctrl+S"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearch.Location = New System.Drawing.Point(695, 49)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(106, 35)
        Me.ButtonSearch.TabIndex = 9
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonAdd.Location = New System.Drawing.Point(247, 49)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(106, 35)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "&Add New +"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonRefresh.Location = New System.Drawing.Point(471, 49)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(106, 35)
        Me.ButtonRefresh.TabIndex = 12
        Me.ButtonRefresh.TabStop = False
        Me.ButtonRefresh.Text = "&Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonHelp.Location = New System.Drawing.Point(807, 8)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(106, 35)
        Me.ButtonHelp.TabIndex = 15
        Me.ButtonHelp.TabStop = False
        Me.ButtonHelp.Text = "Help"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        Me.ButtonHelp.Visible = False
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxStartingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(359, 8)
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(106, 22)
        Me.TextBoxStartingNumber.TabIndex = 8
        Me.TextBoxStartingNumber.TabStop = False
        Me.TextBoxStartingNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(247, 8)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(106, 35)
        Me.ButtonStartingNumber.TabIndex = 7
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "S&tarting Num - F2"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'ButtonPrintStatement
        '
        Me.ButtonPrintStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintStatement.Location = New System.Drawing.Point(135, 8)
        Me.ButtonPrintStatement.Name = "ButtonPrintStatement"
        Me.ButtonPrintStatement.Size = New System.Drawing.Size(106, 35)
        Me.ButtonPrintStatement.TabIndex = 11
        Me.ButtonPrintStatement.TabStop = False
        Me.ButtonPrintStatement.Text = "Print Stat&ement"
        Me.ButtonPrintStatement.UseVisualStyleBackColor = True
        '
        'ButtonPromissory
        '
        Me.ButtonPromissory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPromissory.Location = New System.Drawing.Point(23, 8)
        Me.ButtonPromissory.Name = "ButtonPromissory"
        Me.ButtonPromissory.Size = New System.Drawing.Size(106, 35)
        Me.ButtonPromissory.TabIndex = 16
        Me.ButtonPromissory.TabStop = False
        Me.ButtonPromissory.Text = "Print Promissory"
        Me.ButtonPromissory.UseVisualStyleBackColor = True
        '
        'ButtonPrintLoan
        '
        Me.ButtonPrintLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintLoan.Location = New System.Drawing.Point(135, 49)
        Me.ButtonPrintLoan.Name = "ButtonPrintLoan"
        Me.ButtonPrintLoan.Size = New System.Drawing.Size(106, 35)
        Me.ButtonPrintLoan.TabIndex = 1
        Me.ButtonPrintLoan.Text = "Print App&lication"
        Me.ButtonPrintLoan.UseVisualStyleBackColor = True
        '
        'ButtonPost
        '
        Me.ButtonPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPost.ForeColor = System.Drawing.Color.Green
        Me.ButtonPost.Location = New System.Drawing.Point(583, 8)
        Me.ButtonPost.Name = "ButtonPost"
        Me.ButtonPost.Size = New System.Drawing.Size(106, 35)
        Me.ButtonPost.TabIndex = 0
        Me.ButtonPost.Text = "Post"
        Me.ButtonPost.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonDelete.Location = New System.Drawing.Point(471, 8)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(106, 35)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.TabStop = False
        Me.ButtonDelete.Text = "&Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonSetDate
        '
        Me.ButtonSetDate.Location = New System.Drawing.Point(23, 49)
        Me.ButtonSetDate.Name = "ButtonSetDate"
        Me.ButtonSetDate.Size = New System.Drawing.Size(106, 35)
        Me.ButtonSetDate.TabIndex = 17
        Me.ButtonSetDate.Text = "Set Date - F7"
        Me.ButtonSetDate.UseVisualStyleBackColor = True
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
        Me.LabelTitle.Size = New System.Drawing.Size(940, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Loan Application"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControlLoanApplication
        '
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageLoanApplication)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageAmortization)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageNetProceeds)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageOtherDetails)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPagePDC)
        Me.TabControlLoanApplication.Controls.Add(Me.TabPageCoMaker)
        Me.TabControlLoanApplication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlLoanApplication.Location = New System.Drawing.Point(6, 80)
        Me.TabControlLoanApplication.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TabControlLoanApplication.Name = "TabControlLoanApplication"
        Me.TabControlLoanApplication.Padding = New System.Drawing.Point(10, 8)
        Me.TabControlLoanApplication.SelectedIndex = 0
        Me.TabControlLoanApplication.Size = New System.Drawing.Size(928, 490)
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
        Me.TabPageLoanApplication.Size = New System.Drawing.Size(920, 454)
        Me.TabPageLoanApplication.TabIndex = 0
        Me.TabPageLoanApplication.Text = "Loan Application"
        Me.TabPageLoanApplication.ToolTipText = "Main Loan Application"
        Me.TabPageLoanApplication.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoanApplication
        '
        Me.TableLayoutPanelLoanApplication.AutoSize = True
        Me.TableLayoutPanelLoanApplication.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelLoanApplication.ColumnCount = 5
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 259.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 177.0!))
        Me.TableLayoutPanelLoanApplication.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxLoanNumber, 2, 5)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label2, 3, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label13, 3, 13)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label14, 3, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label15, 3, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label16, 3, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label17, 3, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerDateGranted, 4, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerFirstPayment, 4, 13)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.DateTimePickerMaturityDate, 4, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxAmortization, 4, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxPrincipal, 4, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxInterest, 4, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label3, 1, 5)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label18, 3, 19)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxServiceFee, 4, 19)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxServiceFeeRate, 2, 19)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label12, 1, 19)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.LabelInterestType, 1, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label10, 1, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label9, 1, 16)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxInterestRate, 2, 18)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxNumberPayment, 2, 17)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ComboBoxModePayment, 2, 16)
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
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Panel2, 1, 15)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Panel4, 1, 4)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxServiceFeeFixAmt, 2, 20)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label36, 1, 20)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label37, 3, 20)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxLoanAmount, 2, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label7, 1, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label4, 1, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ComboBoxLoanType, 2, 12)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.LabelTerms, 1, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label6, 1, 13)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TextBoxTerms, 2, 14)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.ComboBoxChargesType1, 2, 13)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanel10, 4, 3)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanel13, 4, 20)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxCancelled, 4, 2)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxVariableDates, 3, 1)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanel14, 3, 2)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.TableLayoutPanel15, 3, 3)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.RadioButtonFirstPayment, 4, 11)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.RadioButtonDateGranted, 4, 10)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.Label21, 3, 10)
        Me.TableLayoutPanelLoanApplication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoanApplication.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelLoanApplication.Name = "TableLayoutPanelLoanApplication"
        Me.TableLayoutPanelLoanApplication.RowCount = 21
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoanApplication.Size = New System.Drawing.Size(920, 454)
        Me.TableLayoutPanelLoanApplication.TabIndex = 0
        '
        'TextBoxLoanNumber
        '
        Me.TextBoxLoanNumber.BackColor = System.Drawing.Color.White
        Me.TextBoxLoanNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxLoanNumber.Location = New System.Drawing.Point(166, 96)
        Me.TextBoxLoanNumber.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLoanNumber.Name = "TextBoxLoanNumber"
        Me.TextBoxLoanNumber.ReadOnly = True
        Me.TextBoxLoanNumber.Size = New System.Drawing.Size(154, 20)
        Me.TextBoxLoanNumber.TabIndex = 10
        Me.TextBoxLoanNumber.TabStop = False
        Me.TextBoxLoanNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(428, 240)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 19)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Date Granted"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(428, 263)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 19)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "First Payment"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(428, 286)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(168, 18)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Maturity Date"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(428, 320)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 17)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Amortization"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(428, 344)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 18)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Principal"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(428, 366)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(168, 18)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Interest"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerDateGranted
        '
        Me.DateTimePickerDateGranted.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerDateGranted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DateTimePickerDateGranted.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateGranted.Location = New System.Drawing.Point(602, 238)
        Me.DateTimePickerDateGranted.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerDateGranted.Name = "DateTimePickerDateGranted"
        Me.DateTimePickerDateGranted.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePickerDateGranted.TabIndex = 12
        '
        'DateTimePickerFirstPayment
        '
        Me.DateTimePickerFirstPayment.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerFirstPayment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DateTimePickerFirstPayment.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerFirstPayment.Location = New System.Drawing.Point(602, 261)
        Me.DateTimePickerFirstPayment.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerFirstPayment.Name = "DateTimePickerFirstPayment"
        Me.DateTimePickerFirstPayment.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePickerFirstPayment.TabIndex = 13
        '
        'DateTimePickerMaturityDate
        '
        Me.DateTimePickerMaturityDate.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerMaturityDate.Enabled = False
        Me.DateTimePickerMaturityDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DateTimePickerMaturityDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerMaturityDate.Location = New System.Drawing.Point(602, 284)
        Me.DateTimePickerMaturityDate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerMaturityDate.Name = "DateTimePickerMaturityDate"
        Me.DateTimePickerMaturityDate.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePickerMaturityDate.TabIndex = 13
        '
        'TextBoxAmortization
        '
        Me.TextBoxAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxAmortization.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxAmortization.ForeColor = System.Drawing.Color.Black
        Me.TextBoxAmortization.Location = New System.Drawing.Point(604, 320)
        Me.TextBoxAmortization.Margin = New System.Windows.Forms.Padding(2, 4, 0, 0)
        Me.TextBoxAmortization.Name = "TextBoxAmortization"
        Me.TextBoxAmortization.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxAmortization.TabIndex = 37
        Me.TextBoxAmortization.TabStop = False
        Me.TextBoxAmortization.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipal
        '
        Me.TextBoxPrincipal.BackColor = System.Drawing.Color.White
        Me.TextBoxPrincipal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxPrincipal.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPrincipal.Location = New System.Drawing.Point(604, 342)
        Me.TextBoxPrincipal.Margin = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.TextBoxPrincipal.Name = "TextBoxPrincipal"
        Me.TextBoxPrincipal.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPrincipal.TabIndex = 38
        Me.TextBoxPrincipal.TabStop = False
        Me.TextBoxPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxInterest
        '
        Me.TextBoxInterest.BackColor = System.Drawing.Color.White
        Me.TextBoxInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxInterest.ForeColor = System.Drawing.Color.Black
        Me.TextBoxInterest.Location = New System.Drawing.Point(604, 364)
        Me.TextBoxInterest.Margin = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.TextBoxInterest.Name = "TextBoxInterest"
        Me.TextBoxInterest.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxInterest.TabIndex = 39
        Me.TextBoxInterest.TabStop = False
        Me.TextBoxInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(23, 100)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 17)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Loan Number"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(428, 388)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 18)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Service Fee"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxServiceFee
        '
        Me.TextBoxServiceFee.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxServiceFee.ForeColor = System.Drawing.Color.Black
        Me.TextBoxServiceFee.Location = New System.Drawing.Point(604, 386)
        Me.TextBoxServiceFee.Margin = New System.Windows.Forms.Padding(2, 2, 0, 0)
        Me.TextBoxServiceFee.Name = "TextBoxServiceFee"
        Me.TextBoxServiceFee.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxServiceFee.TabIndex = 40
        Me.TextBoxServiceFee.TabStop = False
        Me.TextBoxServiceFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxServiceFeeRate
        '
        Me.TextBoxServiceFeeRate.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFeeRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxServiceFeeRate.Location = New System.Drawing.Point(166, 386)
        Me.TextBoxServiceFeeRate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxServiceFeeRate.MaxLength = 7
        Me.TextBoxServiceFeeRate.Name = "TextBoxServiceFeeRate"
        Me.TextBoxServiceFeeRate.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxServiceFeeRate.TabIndex = 9
        Me.TextBoxServiceFeeRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(23, 388)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 18)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Service Fee Rate %"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelInterestType
        '
        Me.LabelInterestType.AutoSize = True
        Me.LabelInterestType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelInterestType.ForeColor = System.Drawing.Color.Black
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
