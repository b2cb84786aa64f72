Partial Class frmClientVerification
    Inherits System.Windows.Forms.Form

    ' The form's layout, adapted from frmClientVerification3's: the same tabs and grids, with the
    ' loan history grid's *_history columns and the loan passbook button (ButtonPrintLoan).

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
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonPassbookLoanCustom = New System.Windows.Forms.Button()
        Me.ButtonNotes = New System.Windows.Forms.Button()
        Me.ButtonCoMaker = New System.Windows.Forms.Button()
        Me.ButtonAmortization = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxLineNumberLoans = New System.Windows.Forms.TextBox()
        Me.ButtonPrintLedgerLoan = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxInterestBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceBalance = New System.Windows.Forms.TextBox()
        Me.TextBoxPrincipalBalance = New System.Windows.Forms.TextBox()
        Me.TabPageLoanHistory = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewLoanHistory = New System.Windows.Forms.DataGridView()
        Me.doc_num_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_name_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_loan_amount_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_granted_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maturity_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amortization_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.terms_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addon_history = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_add_on_history = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.diminishing_history = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_amount_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_rate_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_fee_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loan_amount_history = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLoanHistoryDetail = New System.Windows.Forms.DataGridView()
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
        Me.LabelTitle.Text = "Account Verification 3"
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
        InitializeComponentPart5()
        InitializeComponentPart4()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        ComboBoxGroup_Area.Size = New System.Drawing.Size(174, 21)
        ComboBoxGroup_Area.TabIndex = 8
        '
        'ButtonType
        '
        ButtonType.Enabled = False
        ButtonType.Location = New System.Drawing.Point(435, 143)
        ButtonType.Name = "ButtonType"
        ButtonType.Size = New System.Drawing.Size(75, 23)
        ButtonType.TabIndex = 26
        ButtonType.Text = "Type"
        ButtonType.UseVisualStyleBackColor = True
        '
        'ComboBoxClientType
        '
        ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBoxClientType.Enabled = False
        ComboBoxClientType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        ComboBoxClientType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboBoxClientType.FormattingEnabled = True
        ComboBoxClientType.Location = New System.Drawing.Point(535, 143)
        ComboBoxClientType.Name = "ComboBoxClientType"
        ComboBoxClientType.Size = New System.Drawing.Size(174, 21)
        ComboBoxClientType.TabIndex = 27
        '
        'ButtonGroup
        '
        ButtonGroup.Enabled = False
        ButtonGroup.Location = New System.Drawing.Point(435, 172)
        ButtonGroup.Name = "ButtonGroup"
        ButtonGroup.Size = New System.Drawing.Size(75, 23)
        ButtonGroup.TabIndex = 28
        ButtonGroup.Text = "Group"
        ButtonGroup.UseVisualStyleBackColor = True
        '
        'ButtonCluster
        '
        ButtonCluster.Enabled = False
        ButtonCluster.Location = New System.Drawing.Point(435, 201)
        ButtonCluster.Name = "ButtonCluster"
        ButtonCluster.Size = New System.Drawing.Size(75, 23)
        ButtonCluster.TabIndex = 29
        ButtonCluster.Text = "Cluster"
        ButtonCluster.UseVisualStyleBackColor = True
        '
        'ButtonRank
        '
        ButtonRank.Enabled = False
        ButtonRank.Location = New System.Drawing.Point(435, 230)
        ButtonRank.Name = "ButtonRank"
        ButtonRank.Size = New System.Drawing.Size(75, 23)
        ButtonRank.TabIndex = 30
        ButtonRank.Text = "Rank"
        ButtonRank.UseVisualStyleBackColor = True
        '
        'ButtonBranch
        '
        ButtonBranch.Enabled = False
        ButtonBranch.Location = New System.Drawing.Point(3, 230)
        ButtonBranch.Name = "ButtonBranch"
        ButtonBranch.Size = New System.Drawing.Size(75, 23)
        ButtonBranch.TabIndex = 31
        ButtonBranch.Text = "Branch"
        ButtonBranch.UseVisualStyleBackColor = True
        '
        'TabPageLoanCurrent
        '
        TabPageLoanCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        TabPageLoanCurrent.Controls.Add(Me.TableLayoutPanelLoan)
        TabPageLoanCurrent.Location = New System.Drawing.Point(4, 34)
        TabPageLoanCurrent.Name = "TabPageLoanCurrent"
        TabPageLoanCurrent.Padding = New System.Windows.Forms.Padding(3)
        TabPageLoanCurrent.Size = New System.Drawing.Size(871, 410)
        TabPageLoanCurrent.TabIndex = 7
        TabPageLoanCurrent.Text = "Current Loan"
        TabPageLoanCurrent.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoan
        '
        TableLayoutPanelLoan.BackColor = System.Drawing.Color.WhiteSmoke
        TableLayoutPanelLoan.ColumnCount = 1
        TableLayoutPanelLoan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoansDetails, 0, 1)
        TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoans, 0, 0)
        TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        TableLayoutPanelLoan.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanelLoan.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanelLoan.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanelLoan.Name = "TableLayoutPanelLoan"
        TableLayoutPanelLoan.RowCount = 4
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanelLoan.Size = New System.Drawing.Size(865, 404)
        TableLayoutPanelLoan.TabIndex = 0
        '
        'DataGridViewLoansDetails
        '
        DataGridViewLoansDetails.AllowUserToAddRows = False
        DataGridViewLoansDetails.AllowUserToDeleteRows = False
        DataGridViewLoansDetails.AllowUserToResizeColumns = False
        DataGridViewLoansDetails.AllowUserToResizeRows = False
        DataGridViewLoansDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewLoansDetails.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoansDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        DataGridViewLoansDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewLoansDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.item_no, Me.doc_date, Me.doc_type_loan, Me.doc_num_loan, Me.debit_loan, Me.credit_loan, Me.balance_loan, Me.principal_loan, Me.interest_loan, Me.service, Me.payment, Me.check_in_loan, Me.idtran, Me.idtrandet_loan, Me.idgl4_loan})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewLoansDetails.DefaultCellStyle = DataGridViewCellStyle18
        DataGridViewLoansDetails.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewLoansDetails.Location = New System.Drawing.Point(3, 154)
        DataGridViewLoansDetails.Name = "DataGridViewLoansDetails"
        DataGridViewLoansDetails.ReadOnly = True
        DataGridViewLoansDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoansDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        DataGridViewLoansDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoansDetails.Size = New System.Drawing.Size(859, 192)
        DataGridViewLoansDetails.TabIndex = 7
        '
        'item_no
        '
        item_no.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        item_no.DataPropertyName = "item_no"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = Nothing
        item_no.DefaultCellStyle = DataGridViewCellStyle20
        item_no.HeaderText = "No."
        item_no.Name = "item_no"
        item_no.ReadOnly = True
        item_no.Width = 30
        '
        'doc_date
        '
        doc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "d"
        DataGridViewCellStyle21.NullValue = Nothing
        doc_date.DefaultCellStyle = DataGridViewCellStyle21
        doc_date.HeaderText = "Date"
        doc_date.Name = "doc_date"
        doc_date.ReadOnly = True
        doc_date.Width = 70
        '
        'doc_type_loan
        '
        doc_type_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_type_loan.DataPropertyName = "doc_type"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        doc_type_loan.DefaultCellStyle = DataGridViewCellStyle22
        doc_type_loan.HeaderText = "Ref"
        doc_type_loan.Name = "doc_type_loan"
        doc_type_loan.ReadOnly = True
        doc_type_loan.Width = 30
        '
        'doc_num_loan
        '
        doc_num_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_num_loan.DataPropertyName = "doc_num"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        doc_num_loan.DefaultCellStyle = DataGridViewCellStyle23
        doc_num_loan.HeaderText = "Number"
        doc_num_loan.Name = "doc_num_loan"
        doc_num_loan.ReadOnly = True
        doc_num_loan.Width = 80
        '
        'debit_loan
        '
        debit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        debit_loan.DataPropertyName = "debit"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = Nothing
        debit_loan.DefaultCellStyle = DataGridViewCellStyle24
        debit_loan.HeaderText = "Debit"
        debit_loan.Name = "debit_loan"
        debit_loan.ReadOnly = True
        debit_loan.Width = 80
        '
        'credit_loan
        '
        credit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        credit_loan.DataPropertyName = "credit"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = Nothing
        credit_loan.DefaultCellStyle = DataGridViewCellStyle25
        credit_loan.HeaderText = "Credit"
        credit_loan.Name = "credit_loan"
        credit_loan.ReadOnly = True
        credit_loan.Width = 80
        '
        'balance_loan
        '
        balance_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        balance_loan.DataPropertyName = "balance"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = Nothing
        balance_loan.DefaultCellStyle = DataGridViewCellStyle26
        balance_loan.HeaderText = "Principal"
        balance_loan.Name = "balance_loan"
        balance_loan.ReadOnly = True
        balance_loan.Width = 90
        '
        'principal_loan
        '
        principal_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        principal_loan.DataPropertyName = "principal"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = Nothing
        principal_loan.DefaultCellStyle = DataGridViewCellStyle27
        principal_loan.HeaderText = "Principal"
        principal_loan.Name = "principal_loan"
        principal_loan.ReadOnly = True
        principal_loan.Visible = False
        principal_loan.Width = 80
        '
        'interest_loan
        '
        interest_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        interest_loan.DataPropertyName = "interest"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = Nothing
        interest_loan.DefaultCellStyle = DataGridViewCellStyle28
        interest_loan.HeaderText = "Interest"
        interest_loan.Name = "interest_loan"
        interest_loan.ReadOnly = True
        interest_loan.Width = 70
        '
        'service
        '
        service.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        service.DataPropertyName = "service"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = Nothing
        service.DefaultCellStyle = DataGridViewCellStyle29
        service.HeaderText = "Service"
        service.Name = "service"
        service.ReadOnly = True
        service.Width = 70
        '
        'fines
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        '
        'payment
        '
        payment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        payment.DataPropertyName = "payment"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        payment.DefaultCellStyle = DataGridViewCellStyle31
        payment.HeaderText = "Payment"
        payment.Name = "payment"
        payment.ReadOnly = True
        payment.Width = 80
        '
        'check_in_loan
        '
        check_in_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        check_in_loan.DataPropertyName = "check_in"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        check_in_loan.DefaultCellStyle = DataGridViewCellStyle32
        check_in_loan.HeaderText = "Chk"
        check_in_loan.Name = "check_in_loan"
        check_in_loan.ReadOnly = True
        check_in_loan.Width = 30
        '
        'idtran
        '
        idtran.DataPropertyName = "idtran"
        idtran.HeaderText = "idtran"
        idtran.Name = "idtran"
        idtran.ReadOnly = True
        idtran.Visible = False
        '
        'idtrandet_loan
        '
        idtrandet_loan.DataPropertyName = "idtrandet"
        idtrandet_loan.HeaderText = "idtrandet"
        idtrandet_loan.Name = "idtrandet_loan"
        idtrandet_loan.ReadOnly = True
        idtrandet_loan.Visible = False
        '
        'idgl4_loan
        '
        idgl4_loan.DataPropertyName = "idgl4"
        idgl4_loan.HeaderText = "idgl4"
        idgl4_loan.Name = "idgl4_loan"
        idgl4_loan.ReadOnly = True
        idgl4_loan.Visible = False
        '
        'DataGridViewLoans
        '
        DataGridViewLoans.AllowUserToAddRows = False
        DataGridViewLoans.AllowUserToDeleteRows = False
        DataGridViewLoans.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridViewLoans.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewLoans.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewLoans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num1, Me.short_name, Me.total_loan_amount, Me.date_granted, Me.maturity, Me.amortization, Me.terms, Me.addon, Me.service_add_on, Me.diminishing, Me.service_amount, Me.service_rate, Me.idloan, Me.idgl41, Me.idclient, Me.interest, Me.service_fee, Me.closed, Me.principal, Me.loan_amount})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewLoans.DefaultCellStyle = DataGridViewCellStyle34
        DataGridViewLoans.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewLoans.GridColor = System.Drawing.Color.White
        DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        DataGridViewLoans.Name = "DataGridViewLoans"
        DataGridViewLoans.ReadOnly = True
        DataGridViewLoans.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoans.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        DataGridViewLoans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoans.Size = New System.Drawing.Size(859, 145)
        DataGridViewLoans.TabIndex = 6
        '
        'doc_num1
        '
        doc_num1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_num1.DataPropertyName = "doc_num"
        doc_num1.HeaderText = "Reference"
        doc_num1.Name = "doc_num1"
        doc_num1.ReadOnly = True
        doc_num1.Width = 80
        '
        'short_name
        '
        short_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        short_name.DataPropertyName = "short_name"
        short_name.HeaderText = "Loan Type"
        short_name.Name = "short_name"
        short_name.ReadOnly = True
        '
        'total_loan_amount
        '
        total_loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        total_loan_amount.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "N2"
        DataGridViewCellStyle36.NullValue = Nothing
        total_loan_amount.DefaultCellStyle = DataGridViewCellStyle36
        total_loan_amount.HeaderText = "Total Loan"
        total_loan_amount.Name = "total_loan_amount"
        total_loan_amount.ReadOnly = True
        total_loan_amount.Width = 80
        '
        'date_granted
        '
        date_granted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "MMM-dd-yyyy"
        DataGridViewCellStyle37.NullValue = Nothing
        date_granted.DefaultCellStyle = DataGridViewCellStyle37
        date_granted.HeaderText = "Granted"
        date_granted.Name = "date_granted"
        date_granted.ReadOnly = True
        date_granted.Width = 80
        '
        'maturity
        '
        maturity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        maturity.DataPropertyName = "maturity"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "MMM-dd-yyyy"
        maturity.DefaultCellStyle = DataGridViewCellStyle38
        maturity.HeaderText = "Maturity"
        maturity.Name = "maturity"
        maturity.ReadOnly = True
        maturity.Width = 80
        '
        'amortization
        '
        amortization.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        amortization.DataPropertyName = "amortization"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "N2"
        DataGridViewCellStyle39.NullValue = Nothing
        amortization.DefaultCellStyle = DataGridViewCellStyle39
        amortization.HeaderText = "Amortization"
        amortization.Name = "amortization"
        amortization.ReadOnly = True
        amortization.Width = 80
        '
        'terms
        '
        terms.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        terms.DataPropertyName = "terms"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N2"
        DataGridViewCellStyle40.NullValue = Nothing
        terms.DefaultCellStyle = DataGridViewCellStyle40
        terms.HeaderText = "Terms"
        terms.Name = "terms"
        terms.ReadOnly = True
        terms.Width = 50
        '
        'addon
        '
        addon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        addon.DataPropertyName = "addon"
        addon.HeaderText = "Add Interest"
        addon.Name = "addon"
        addon.ReadOnly = True
        addon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        addon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        addon.Width = 50
        '
        'service_add_on
        '
        service_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        service_add_on.DataPropertyName = "service_add_on"
        service_add_on.HeaderText = "Add Service"
        service_add_on.Name = "service_add_on"
        service_add_on.ReadOnly = True
        service_add_on.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        service_add_on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        service_add_on.Width = 50
        '
        'diminishing
        '
        diminishing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        diminishing.DataPropertyName = "diminishing"
        diminishing.HeaderText = "Dim"
        diminishing.Name = "diminishing"
        diminishing.ReadOnly = True
        diminishing.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        diminishing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        diminishing.Width = 40
        '
        'service_amount
        '
        service_amount.DataPropertyName = "service_amount"
        service_amount.HeaderText = "service_amount"
        service_amount.Name = "service_amount"
        service_amount.ReadOnly = True
        service_amount.Visible = False
        service_amount.Width = 107
        '
        'service_rate
        '
        service_rate.DataPropertyName = "service_rate"
        service_rate.HeaderText = "service_rate"
        service_rate.Name = "service_rate"
        service_rate.ReadOnly = True
        service_rate.Visible = False
        service_rate.Width = 90
        '
        'idloan
        '
        idloan.DataPropertyName = "idloan"
        idloan.HeaderText = "idloan"
        idloan.Name = "idloan"
        idloan.ReadOnly = True
        idloan.Visible = False
        idloan.Width = 60
        '
        'idgl41
        '
        idgl41.DataPropertyName = "idgl4"
        idgl41.HeaderText = "idgl4"
        idgl41.Name = "idgl41"
        idgl41.ReadOnly = True
        idgl41.Visible = False
        idgl41.Width = 54
        '
        'idclient
        '
        idclient.DataPropertyName = "idclient"
        idclient.HeaderText = "idclient"
        idclient.Name = "idclient"
        idclient.ReadOnly = True
        idclient.Visible = False
        idclient.Width = 65
        '
        'interest
        '
        interest.DataPropertyName = "interest"
        interest.HeaderText = "interest"
        interest.Name = "interest"
        interest.ReadOnly = True
        interest.Visible = False
        interest.Width = 66
        '
        'service_fee
        '
        service_fee.DataPropertyName = "service_fee"
        service_fee.HeaderText = "service_fee"
        service_fee.Name = "service_fee"
        service_fee.ReadOnly = True
        service_fee.Visible = False
        service_fee.Width = 87
        '
        'closed
        '
        closed.DataPropertyName = "closed"
        closed.HeaderText = "closed"
        closed.Name = "closed"
        closed.ReadOnly = True
        closed.Visible = False
        closed.Width = 63
        '
        'principal
        '
        principal.DataPropertyName = "principal"
        principal.HeaderText = "principal"
        principal.Name = "principal"
        principal.ReadOnly = True
        principal.Visible = False
        principal.Width = 71
        '
        'loan_amount
        '
        loan_amount.DataPropertyName = "loan_amount"
        loan_amount.HeaderText = "Loan Amount"
        loan_amount.Name = "loan_amount"
        loan_amount.ReadOnly = True
        loan_amount.Visible = False
        loan_amount.Width = 88
        '
        'interest_rate
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N2"
        '
        'interest_type
        '
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.AutoSize = True
        TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        TableLayoutPanel3.ColumnCount = 14
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.Controls.Add(Me.ButtonPassbookLoanCustom, 10, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonNotes, 4, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonCoMaker, 3, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonAmortization, 2, 0)
        TableLayoutPanel3.Controls.Add(Me.Label7, 8, 0)
        TableLayoutPanel3.Controls.Add(Me.TextBoxLineNumberLoans, 7, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonPrintLedgerLoan, 6, 0)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(0, 375)
        TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 1
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel3.Size = New System.Drawing.Size(865, 29)
        TableLayoutPanel3.TabIndex = 2
        '
        'ButtonPassbookLoanCustom
        '
        ButtonPassbookLoanCustom.Location = New System.Drawing.Point(712, 3)
        ButtonPassbookLoanCustom.Name = "ButtonPassbookLoanCustom"
        ButtonPassbookLoanCustom.Size = New System.Drawing.Size(110, 23)
        ButtonPassbookLoanCustom.TabIndex = 4
        ButtonPassbookLoanCustom.Text = "Passbook-F8"
        ButtonPassbookLoanCustom.UseVisualStyleBackColor = True
        '
        'ButtonNotes
        '
        ButtonNotes.Location = New System.Drawing.Point(359, 3)
        ButtonNotes.Name = "ButtonNotes"
        ButtonNotes.Size = New System.Drawing.Size(75, 23)
        ButtonNotes.TabIndex = 7
        ButtonNotes.Text = "Notes"
        ButtonNotes.UseVisualStyleBackColor = True
        '
        'ButtonCoMaker
        '
        ButtonCoMaker.Location = New System.Drawing.Point(252, 3)
        ButtonCoMaker.Name = "ButtonCoMaker"
        ButtonCoMaker.Size = New System.Drawing.Size(101, 23)
        ButtonCoMaker.TabIndex = 8
        ButtonCoMaker.Text = "Co-Maker Index"
        ButtonCoMaker.UseVisualStyleBackColor = True
        '
        'ButtonAmortization
        '
        ButtonAmortization.Location = New System.Drawing.Point(171, 3)
        ButtonAmortization.Name = "ButtonAmortization"
        ButtonAmortization.Size = New System.Drawing.Size(75, 23)
        ButtonAmortization.TabIndex = 9
        ButtonAmortization.Text = "Amortization"
        ButtonAmortization.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Label7.Location = New System.Drawing.Point(572, 6)
        Label7.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(113, 17)
        Label7.TabIndex = 3
        Label7.Text = "Next Line Number-F12"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineNumberLoans
        '
        TextBoxLineNumberLoans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxLineNumberLoans.Location = New System.Drawing.Point(521, 3)
        TextBoxLineNumberLoans.MaxLength = 2
        TextBoxLineNumberLoans.Name = "TextBoxLineNumberLoans"
        TextBoxLineNumberLoans.Size = New System.Drawing.Size(44, 20)
        TextBoxLineNumberLoans.TabIndex = 2
        TextBoxLineNumberLoans.Text = "1"
        TextBoxLineNumberLoans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrintLedgerLoan
        '
        ButtonPrintLedgerLoan.Location = New System.Drawing.Point(440, 3)
        ButtonPrintLedgerLoan.Name = "ButtonPrintLedgerLoan"
        ButtonPrintLedgerLoan.Size = New System.Drawing.Size(75, 23)
        ButtonPrintLedgerLoan.TabIndex = 6
        ButtonPrintLedgerLoan.Text = "Ledger"
        ButtonPrintLedgerLoan.UseVisualStyleBackColor = True
        '
        'ButtonInterestComputation
        '
        '
        'TableLayoutPanel8
        '
        TableLayoutPanel8.AutoSize = True
        TableLayoutPanel8.ColumnCount = 6
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 438.0!))
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel8.Controls.Add(Me.Label17, 1, 0)
        TableLayoutPanel8.Controls.Add(Me.TextBoxInterestBalance, 2, 0)
        TableLayoutPanel8.Controls.Add(Me.TextBoxServiceBalance, 3, 0)
        TableLayoutPanel8.Controls.Add(Me.TextBoxPrincipalBalance, 4, 0)
        TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel8.Location = New System.Drawing.Point(3, 352)
        TableLayoutPanel8.Name = "TableLayoutPanel8"
        TableLayoutPanel8.RowCount = 1
        TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel8.Size = New System.Drawing.Size(859, 20)
        TableLayoutPanel8.TabIndex = 3
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(441, 0)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(36, 13)
        Label17.TabIndex = 3
        Label17.Text = "Totals"
        '
        'TextBoxInterestBalance
        '
        TextBoxInterestBalance.BackColor = System.Drawing.Color.White
        TextBoxInterestBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxInterestBalance.ForeColor = System.Drawing.Color.Black
        TextBoxInterestBalance.Location = New System.Drawing.Point(480, 0)
        TextBoxInterestBalance.Margin = New System.Windows.Forms.Padding(0)
        TextBoxInterestBalance.Name = "TextBoxInterestBalance"
        TextBoxInterestBalance.ReadOnly = True
        TextBoxInterestBalance.Size = New System.Drawing.Size(70, 20)
        TextBoxInterestBalance.TabIndex = 1
        TextBoxInterestBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxServiceBalance
        '
        TextBoxServiceBalance.BackColor = System.Drawing.Color.White
        TextBoxServiceBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxServiceBalance.ForeColor = System.Drawing.Color.Black
        TextBoxServiceBalance.Location = New System.Drawing.Point(550, 0)
        TextBoxServiceBalance.Margin = New System.Windows.Forms.Padding(0)
        TextBoxServiceBalance.Name = "TextBoxServiceBalance"
        TextBoxServiceBalance.ReadOnly = True
        TextBoxServiceBalance.Size = New System.Drawing.Size(70, 20)
        TextBoxServiceBalance.TabIndex = 0
        TextBoxServiceBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipalBalance
        '
        TextBoxPrincipalBalance.BackColor = System.Drawing.Color.White
        TextBoxPrincipalBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxPrincipalBalance.ForeColor = System.Drawing.Color.Black
        TextBoxPrincipalBalance.Location = New System.Drawing.Point(620, 0)
        TextBoxPrincipalBalance.Margin = New System.Windows.Forms.Padding(0)
        TextBoxPrincipalBalance.Name = "TextBoxPrincipalBalance"
        TextBoxPrincipalBalance.ReadOnly = True
        TextBoxPrincipalBalance.Size = New System.Drawing.Size(90, 20)
        TextBoxPrincipalBalance.TabIndex = 2
        TextBoxPrincipalBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        TextBoxPrincipalBalance.Visible = False
        '
        'TabPageLoanHistory
        '
        TabPageLoanHistory.BackColor = System.Drawing.Color.WhiteSmoke
        TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        TabPageLoanHistory.Location = New System.Drawing.Point(4, 34)
        TabPageLoanHistory.Name = "TabPageLoanHistory"
        TabPageLoanHistory.Padding = New System.Windows.Forms.Padding(3)
        TabPageLoanHistory.Size = New System.Drawing.Size(871, 410)
        TabPageLoanHistory.TabIndex = 8
        TabPageLoanHistory.Text = "Loan History"
        TabPageLoanHistory.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        TableLayoutPanel5.ColumnCount = 1
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistory, 0, 0)
        TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistoryDetail, 0, 1)
        TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 4
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.Size = New System.Drawing.Size(865, 404)
        TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewLoanHistory
        '
        DataGridViewLoanHistory.AllowUserToAddRows = False
        DataGridViewLoanHistory.AllowUserToDeleteRows = False
        DataGridViewLoanHistory.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoanHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewLoanHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_history, Me.short_name_history, Me.total_loan_amount_history, Me.date_granted_history, Me.maturity_history, Me.amortization_history, Me.terms_history, Me.addon_history, Me.service_add_on_history, Me.diminishing_history, Me.service_amount_history, Me.service_rate_history, Me.idloan_history, Me.idgl4_history, Me.idclient_history, Me.interest_history, Me.service_fee_history, Me.closed_history, Me.principal_history, Me.loan_amount_history})
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewLoanHistory.DefaultCellStyle = DataGridViewCellStyle49
        DataGridViewLoanHistory.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        DataGridViewLoanHistory.ReadOnly = True
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoanHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle50
        DataGridViewLoanHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoanHistory.Size = New System.Drawing.Size(859, 145)
        DataGridViewLoanHistory.TabIndex = 0
        '
        'doc_num_history
        '
        doc_num_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_num_history.DataPropertyName = "doc_num"
        doc_num_history.HeaderText = "Reference"
        doc_num_history.Name = "doc_num_history"
        doc_num_history.ReadOnly = True
        doc_num_history.Width = 80
        '
        'short_name_history
        '
        short_name_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        short_name_history.DataPropertyName = "short_name"
        short_name_history.HeaderText = "Loan Type"
        short_name_history.Name = "short_name_history"
        short_name_history.ReadOnly = True
        '
        'total_loan_amount_history
        '
        total_loan_amount_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        total_loan_amount_history.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "N2"
        total_loan_amount_history.DefaultCellStyle = DataGridViewCellStyle42
        total_loan_amount_history.HeaderText = "Total Loan"
        total_loan_amount_history.Name = "total_loan_amount_history"
        total_loan_amount_history.ReadOnly = True
        total_loan_amount_history.Width = 80
        '
        'date_granted_history
        '
        date_granted_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        date_granted_history.DataPropertyName = "date_granted"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "MMM-dd-yyyy"
        date_granted_history.DefaultCellStyle = DataGridViewCellStyle43
        date_granted_history.HeaderText = "Granted"
        date_granted_history.Name = "date_granted_history"
        date_granted_history.ReadOnly = True
        date_granted_history.Width = 80
        '
        'maturity_history
        '
        maturity_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        maturity_history.DataPropertyName = "maturity"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "MMM-dd-yyyy"
        maturity_history.DefaultCellStyle = DataGridViewCellStyle44
        maturity_history.HeaderText = "Maturity"
        maturity_history.Name = "maturity_history"
        maturity_history.ReadOnly = True
        maturity_history.Width = 80
        '
        'amortization_history
        '
        amortization_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        amortization_history.DataPropertyName = "amortization"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        amortization_history.DefaultCellStyle = DataGridViewCellStyle45
        amortization_history.HeaderText = "Amortization"
        amortization_history.Name = "amortization_history"
        amortization_history.ReadOnly = True
        amortization_history.Width = 80
        '
        'terms_history
        '
        terms_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        terms_history.DataPropertyName = "terms"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "N2"
        terms_history.DefaultCellStyle = DataGridViewCellStyle46
        terms_history.HeaderText = "Terms"
        terms_history.Name = "terms_history"
        terms_history.ReadOnly = True
        terms_history.Width = 50
        '
        'addon_history
        '
        addon_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        addon_history.DataPropertyName = "addon"
        addon_history.HeaderText = "Add Interest"
        addon_history.Name = "addon_history"
        addon_history.ReadOnly = True
        addon_history.Width = 50
        '
        'service_add_on_history
        '
        service_add_on_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        service_add_on_history.DataPropertyName = "service_add_on"
        service_add_on_history.HeaderText = "Add Service"
        service_add_on_history.Name = "service_add_on_history"
        service_add_on_history.ReadOnly = True
        service_add_on_history.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        service_add_on_history.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        service_add_on_history.Width = 50
        '
        'diminishing_history
        '
        diminishing_history.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        diminishing_history.DataPropertyName = "diminishing"
        diminishing_history.HeaderText = "Dim"
        diminishing_history.Name = "diminishing_history"
        diminishing_history.ReadOnly = True
        diminishing_history.Width = 40
        '
        'service_amount_history
        '
        service_amount_history.DataPropertyName = "service_amount"
        service_amount_history.HeaderText = "service_amount"
        service_amount_history.Name = "service_amount_history"
        service_amount_history.ReadOnly = True
        service_amount_history.Visible = False
        '
        'service_rate_history
        '
        service_rate_history.DataPropertyName = "service_rate"
        service_rate_history.HeaderText = "service_rate"
        service_rate_history.Name = "service_rate_history"
        service_rate_history.ReadOnly = True
        service_rate_history.Visible = False
        '
        'idloan_history
        '
        idloan_history.DataPropertyName = "idloan"
        idloan_history.HeaderText = "idloan"
        idloan_history.Name = "idloan_history"
        idloan_history.ReadOnly = True
        idloan_history.Visible = False
        '
        'idgl4_history
        '
        idgl4_history.DataPropertyName = "idgl4"
        idgl4_history.HeaderText = "idgl4"
        idgl4_history.Name = "idgl4_history"
        idgl4_history.ReadOnly = True
        idgl4_history.Visible = False
        '
        'idclient_history
        '
        idclient_history.DataPropertyName = "idclient"
        idclient_history.HeaderText = "idclient"
        idclient_history.Name = "idclient_history"
        idclient_history.ReadOnly = True
        idclient_history.Visible = False
        '
        'interest_history
        '
        interest_history.DataPropertyName = "interest"
        interest_history.HeaderText = "interest"
        interest_history.Name = "interest_history"
        interest_history.ReadOnly = True
        interest_history.Visible = False
        '
        'service_fee_history
        '
        service_fee_history.DataPropertyName = "service_fee"
        service_fee_history.HeaderText = "service_fee"
        service_fee_history.Name = "service_fee_history"
        service_fee_history.ReadOnly = True
        service_fee_history.Visible = False
        '
        'closed_history
        '
        closed_history.DataPropertyName = "closed"
        closed_history.HeaderText = "closed"
        closed_history.Name = "closed_history"
        closed_history.ReadOnly = True
        closed_history.Visible = False
        '
        'principal_history
        '
        principal_history.DataPropertyName = "principal"
        principal_history.HeaderText = "principal"
        principal_history.Name = "principal_history"
        principal_history.ReadOnly = True
        principal_history.Visible = False
        '
        'loan_amount_history
        '
        loan_amount_history.DataPropertyName = "loan_amount"
        loan_amount_history.HeaderText = "loan_amount"
        loan_amount_history.Name = "loan_amount_history"
        loan_amount_history.ReadOnly = True
        loan_amount_history.Visible = False
        '
        'interest_rate_h
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        '
        'interest_type_h
        '
        '
        'DataGridViewLoanHistoryDetail
        '
        DataGridViewLoanHistoryDetail.AllowUserToAddRows = False
        DataGridViewLoanHistoryDetail.AllowUserToDeleteRows = False
        DataGridViewLoanHistoryDetail.AllowUserToResizeColumns = False
        DataGridViewLoanHistoryDetail.AllowUserToResizeRows = False
        DataGridViewLoanHistoryDetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoanHistoryDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        ' 
        ' DataGridViewLoanHistoryDetail
        ' 
        Me.DataGridViewLoanHistoryDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistoryDetail.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewLoanHistoryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 154)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        Me.DataGridViewLoanHistoryDetail.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewLoanHistoryDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(859, 192)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 1
        ' 
        ' item_no_h
        ' 
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        ' 
        ' doc_date_h
        ' 
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "d"
        ' 
        ' doc_type_h
        ' 
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        ' 
        ' doc_num_hd
        ' 
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        ' 
        ' debit_h
        ' 
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        ' 
        ' credit_h
        ' 
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        ' 
        ' balance_h
        ' 
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        ' 
        ' principal_hd
        ' 
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        ' 
        ' interest_hd
        ' 
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        ' 
        ' service_h
        ' 
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        ' 
        ' fines_h
        ' 
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        ' 
        ' payment_h
        ' 
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        ' 
        ' check_in_h
        ' 
        ' 
        ' idtran_h
        ' 
        ' 
        ' idtrandet_h
        ' 
        ' 
        ' idgl4_hd
        ' 
        ' 
        ' TableLayoutPanel6
        ' 
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 9
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLoanHistory, 7, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxLineNumberLoanHistory, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLedgerLoan2, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPassbookLoanCustom2, 5, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 375)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(865, 29)
        Me.TableLayoutPanel6.TabIndex = 2
        ' 
        ' ButtonPrintLoanHistory
        ' 
        Me.ButtonPrintLoanHistory.Location = New System.Drawing.Point(737, 3)
        Me.ButtonPrintLoanHistory.Name = "ButtonPrintLoanHistory"
        Me.ButtonPrintLoanHistory.Size = New System.Drawing.Size(105, 23)
        Me.ButtonPrintLoanHistory.TabIndex = 5
        Me.ButtonPrintLoanHistory.Text = "Print Passbook-F8"
        Me.ButtonPrintLoanHistory.UseVisualStyleBackColor = True
        Me.ButtonPrintLoanHistory.Visible = False
        ' 
        ' TextBoxLineNumberLoanHistory
        ' 
        Me.TextBoxLineNumberLoanHistory.Location = New System.Drawing.Point(375, 3)
        Me.TextBoxLineNumberLoanHistory.MaxLength = 2
        Me.TextBoxLineNumberLoanHistory.Name = "TextBoxLineNumberLoanHistory"
        Me.TextBoxLineNumberLoanHistory.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberLoanHistory.TabIndex = 3
        Me.TextBoxLineNumberLoanHistory.Text = "1"
        Me.TextBoxLineNumberLoanHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label16
        ' 
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(426, 6)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 17)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Line Number"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' ButtonPrintLedgerLoan2
        ' 
        Me.ButtonPrintLedgerLoan2.Location = New System.Drawing.Point(500, 3)
        Me.ButtonPrintLedgerLoan2.Name = "ButtonPrintLedgerLoan2"
        Me.ButtonPrintLedgerLoan2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintLedgerLoan2.TabIndex = 6
        Me.ButtonPrintLedgerLoan2.Text = "Ledger"
        Me.ButtonPrintLedgerLoan2.UseVisualStyleBackColor = True
        ' 
        ' ButtonPassbookLoanCustom2
        ' 
        Me.ButtonPassbookLoanCustom2.Location = New System.Drawing.Point(601, 3)
        Me.ButtonPassbookLoanCustom2.Name = "ButtonPassbookLoanCustom2"
        Me.ButtonPassbookLoanCustom2.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPassbookLoanCustom2.TabIndex = 8
        Me.ButtonPassbookLoanCustom2.Text = "Print Passbook"
        Me.ButtonPassbookLoanCustom2.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanel4
        ' 
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0F))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0F))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxServiceBalance2, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxInterestBalance2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxPrincipalBalance2, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 352)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(859, 20)
        Me.TableLayoutPanel4.TabIndex = 3
        ' 
        ' TextBoxServiceBalance2
        ' 
        Me.TextBoxServiceBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.TextBoxServiceBalance2.Location = New System.Drawing.Point(562, 0)
        Me.TextBoxServiceBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxServiceBalance2.Name = "TextBoxServiceBalance2"
        Me.TextBoxServiceBalance2.Size = New System.Drawing.Size(75, 20)
        Me.TextBoxServiceBalance2.TabIndex = 0
        Me.TextBoxServiceBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' TextBoxInterestBalance2
        ' 
        Me.TextBoxInterestBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.TextBoxInterestBalance2.Location = New System.Drawing.Point(482, 0)
        Me.TextBoxInterestBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxInterestBalance2.Name = "TextBoxInterestBalance2"
        Me.TextBoxInterestBalance2.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxInterestBalance2.TabIndex = 1
        Me.TextBoxInterestBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' TextBoxPrincipalBalance2
        ' 
        Me.TextBoxPrincipalBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.TextBoxPrincipalBalance2.Location = New System.Drawing.Point(400, 0)
        Me.TextBoxPrincipalBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPrincipalBalance2.Name = "TextBoxPrincipalBalance2"
        Me.TextBoxPrincipalBalance2.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxPrincipalBalance2.TabIndex = 2
        Me.TextBoxPrincipalBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label18
        ' 
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(353, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Totals"
        ' 
        ' TabPageDebitAccounts
        ' 
        Me.TabPageDebitAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageDebitAccounts.Controls.Add(Me.TableLayoutPanelDebitAccounts)
        Me.TabPageDebitAccounts.Location = New System.Drawing.Point(4, 34)
        Me.TabPageDebitAccounts.Name = "TabPageDebitAccounts"
        Me.TabPageDebitAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDebitAccounts.Size = New System.Drawing.Size(871, 410)
        Me.TabPageDebitAccounts.TabIndex = 9
        Me.TabPageDebitAccounts.Text = "Debit Accounts"
        Me.TabPageDebitAccounts.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanelDebitAccounts
        ' 
        Me.TableLayoutPanelDebitAccounts.ColumnCount = 1
        Me.TableLayoutPanelDebitAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccounts, 0, 0)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccountsDetails, 0, 1)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanelDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDebitAccounts.Name = "TableLayoutPanelDebitAccounts"
        Me.TableLayoutPanelDebitAccounts.RowCount = 3
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelDebitAccounts.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelDebitAccounts.TabIndex = 0
        ' 
        ' DataGridViewDebitAccounts
        ' 
        Me.DataGridViewDebitAccounts.AllowUserToAddRows = False
        Me.DataGridViewDebitAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewDebitAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.reference, Me.account, Me.gl4_code, Me.closed1, Me.idaccount_register, Me.idgl4})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccounts.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDebitAccounts.Name = "DataGridViewDebitAccounts"
        Me.DataGridViewDebitAccounts.ReadOnly = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewDebitAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccounts.Size = New System.Drawing.Size(859, 150)
        Me.DataGridViewDebitAccounts.TabIndex = 0
        ' 
        ' reference
        ' 
        Me.reference.DataPropertyName = "doc_num"
        Me.reference.HeaderText = "Reference"
        Me.reference.Name = "reference"
        Me.reference.ReadOnly = True
        ' 
        ' account
        ' 
        Me.account.DataPropertyName = "short_name"
        Me.account.HeaderText = "Account"
        Me.account.Name = "account"
        Me.account.ReadOnly = True
        Me.account.Width = 150
        ' 
        ' gl4_code
        ' 
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.Width = 70
        ' 
        ' closed1
        ' 
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Width = 50
        ' 
        ' idaccount_register
        ' 
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.ReadOnly = True
        Me.idaccount_register.Visible = False
        ' 
        ' idgl4
        ' 
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.Visible = False
        ' 
        ' DataGridViewDebitAccountsDetails
        ' 
        Me.DataGridViewDebitAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewDebitAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccountsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.date_debit, Me.doc_type, Me.doc_num, Me.debit, Me.credit, Me.balance, Me.check_in, Me.idtrandet})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccountsDetails.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewDebitAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccountsDetails.Location = New System.Drawing.Point(3, 159)
        Me.DataGridViewDebitAccountsDetails.Name = "DataGridViewDebitAccountsDetails"
        Me.DataGridViewDebitAccountsDetails.ReadOnly = True
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewDebitAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccountsDetails.Size = New System.Drawing.Size(859, 207)
        Me.DataGridViewDebitAccountsDetails.TabIndex = 1
        ' 
        ' date_debit
        ' 
        Me.date_debit.DataPropertyName = "doc_date"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.date_debit.DefaultCellStyle = DataGridViewCellStyle31
        Me.date_debit.HeaderText = "Date"
        Me.date_debit.Name = "date_debit"
        Me.date_debit.ReadOnly = True
        Me.date_debit.Width = 80
        ' 
        ' doc_type
        ' 
        Me.doc_type.DataPropertyName = "doc_type"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_type.DefaultCellStyle = DataGridViewCellStyle32
        Me.doc_type.HeaderText = "Ref"
        Me.doc_type.Name = "doc_type"
        Me.doc_type.ReadOnly = True
        Me.doc_type.Width = 40
        ' 
        ' doc_num
        ' 
        Me.doc_num.DataPropertyName = "doc_num"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num.DefaultCellStyle = DataGridViewCellStyle33
        Me.doc_num.HeaderText = "Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        Me.doc_num.Width = 80
        ' 
        ' debit
        ' 
        Me.debit.DataPropertyName = "debit"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle34
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.ReadOnly = True
        ' 
        ' credit
        ' 
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle35
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.ReadOnly = True
        ' 
        ' balance
        ' 
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "n2"
        Me.balance.DefaultCellStyle = DataGridViewCellStyle36
        Me.balance.HeaderText = "Balance"
        Me.balance.Name = "balance"
        Me.balance.ReadOnly = True
        ' 
        ' check_in
        ' 
        Me.check_in.DataPropertyName = "check_in"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_in.DefaultCellStyle = DataGridViewCellStyle37
        Me.check_in.HeaderText = "Chk"
        Me.check_in.Name = "check_in"
        Me.check_in.ReadOnly = True
        Me.check_in.Width = 40
        ' 
        ' idtrandet
        ' 
        Me.idtrandet.DataPropertyName = "idtrandet"
        Me.idtrandet.HeaderText = "idtrandet"
        Me.idtrandet.Name = "idtrandet"
        Me.idtrandet.ReadOnly = True
        Me.idtrandet.Visible = False
        ' 
        ' TableLayoutPanel10
        ' 
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 372)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(859, 29)
        Me.TableLayoutPanel10.TabIndex = 2
        ' 
        ' Button1
        ' 
        Me.Button1.Location = New System.Drawing.Point(756, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        ' 
        ' TabPageAccounts
        ' 
        Me.TabPageAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAccounts.Controls.Add(Me.TableLayoutPanelAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 34)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(871, 410)
        Me.TabPageAccounts.TabIndex = 1
        Me.TabPageAccounts.Text = "Credit Accounts"
        Me.TabPageAccounts.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanelAccounts
        ' 
        Me.TableLayoutPanelAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelAccounts.ColumnCount = 1
        Me.TableLayoutPanelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccounts, 0, 0)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccountsDetails, 0, 1)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanelAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAccounts.Name = "TableLayoutPanelAccounts"
        Me.TableLayoutPanelAccounts.RowCount = 3
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelAccounts.TabIndex = 0
        ' 
        ' DataGridViewAccounts
        ' 
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.AllowUserToResizeColumns = False
        Me.DataGridViewAccounts.AllowUserToResizeRows = False
        Me.DataGridViewAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccounts.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(859, 94)
        Me.DataGridViewAccounts.TabIndex = 0
        ' 
        ' DataGridViewAccountsDetails
        ' 
        Me.DataGridViewAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeColumns = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeRows = False
        Me.DataGridViewAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccountsDetails.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(859, 269)
        Me.DataGridViewAccountsDetails.TabIndex = 1
        ' 
        ' TableLayoutPanel9
        ' 
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel9.ColumnCount = 11
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrint, 7, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxLineNumber, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintCustom, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintLedger, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonCreditStatement, 9, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 375)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(865, 29)
        Me.TableLayoutPanel9.TabIndex = 2
        ' 
        ' ButtonPrint
        ' 
        Me.ButtonPrint.Location = New System.Drawing.Point(582, 3)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(105, 23)
        Me.ButtonPrint.TabIndex = 0
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "Print Passbook-F8"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        Me.ButtonPrint.Visible = False
        ' 
        ' TextBoxLineNumber
        ' 
        Me.TextBoxLineNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(176, 3)
        Me.TextBoxLineNumber.MaxLength = 2
        Me.TextBoxLineNumber.Name = "TextBoxLineNumber"
        Me.TextBoxLineNumber.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumber.TabIndex = 3
        Me.TextBoxLineNumber.Text = "1"
        Me.TextBoxLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label4
        ' 
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(226, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 29)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Next Line Number-F12"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' ButtonPrintCustom
        ' 
        Me.ButtonPrintCustom.Location = New System.Drawing.Point(446, 3)
        Me.ButtonPrintCustom.Name = "ButtonPrintCustom"
        Me.ButtonPrintCustom.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintCustom.TabIndex = 4
        Me.ButtonPrintCustom.Text = "Passbook-F8"
        Me.ButtonPrintCustom.UseVisualStyleBackColor = True
        ' 
        ' ButtonPrintLedger
        ' 
        Me.ButtonPrintLedger.Location = New System.Drawing.Point(345, 3)
        Me.ButtonPrintLedger.Name = "ButtonPrintLedger"
        Me.ButtonPrintLedger.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintLedger.TabIndex = 6
        Me.ButtonPrintLedger.Text = "Ledger"
        Me.ButtonPrintLedger.UseVisualStyleBackColor = True
        ' 
        ' ButtonCreditStatement
        ' 
        Me.ButtonCreditStatement.Location = New System.Drawing.Point(713, 3)
        Me.ButtonCreditStatement.Name = "ButtonCreditStatement"
        Me.ButtonCreditStatement.Size = New System.Drawing.Size(129, 23)
        Me.ButtonCreditStatement.TabIndex = 7
        Me.ButtonCreditStatement.Text = "Print Credit Statement"
        Me.ButtonCreditStatement.UseVisualStyleBackColor = True
        ' 
        ' TabPageBeneficiary
        ' 
        Me.TabPageBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 34)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(871, 410)
        Me.TabPageBeneficiary.TabIndex = 4
        Me.TabPageBeneficiary.Text = "Beneficiary"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanelBeneficiary
        ' 
        Me.TableLayoutPanelBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelBeneficiary.ColumnCount = 3
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0F))
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.BindingNavigatorBeneficiary, 1, 2)
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.DataGridViewBeneficiary, 1, 1)
        Me.TableLayoutPanelBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBeneficiary.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBeneficiary.Name = "TableLayoutPanelBeneficiary"
        Me.TableLayoutPanelBeneficiary.RowCount = 4
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0F))
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        ' 
        ' BindingNavigatorBeneficiary
        ' 
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 371)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(837, 25)
        Me.BindingNavigatorBeneficiary.TabIndex = 1
        Me.BindingNavigatorBeneficiary.Text = "BindingNavigator1"
        ' 
        ' BindingNavigatorCountItem
        ' 
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        ' 
        ' BindingNavigatorSeparator
        ' 
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        ' 
        ' BindingNavigatorPositionItem
        ' 
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        ' 
        ' BindingNavigatorSeparator2
        ' 
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        ' 
        ' DataGridViewBeneficiary
        ' 
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.name_loan, Me.relation, Me.date_entered, Me.user_name, Me.idusers, Me.idbeneficiary, Me.idclient_loan})
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBeneficiary.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.ReadOnly = True
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.RowHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(831, 345)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'name_loan
        '
        Me.name_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.name_loan.DataPropertyName = "name"
        Me.name_loan.HeaderText = "Name"
        Me.name_loan.Name = "name_loan"
        Me.name_loan.ReadOnly = True
        '
        'relation
        '
        Me.relation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.relation.DataPropertyName = "relation"
        Me.relation.HeaderText = "Relation"
        Me.relation.Name = "relation"
        Me.relation.ReadOnly = True
        '
        'date_entered
        '
        Me.date_entered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle41.Format = "d"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle41
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.Width = 95
        '
        'user_name
        '
        Me.user_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.user_name.DataPropertyName = "user_name"
        Me.user_name.HeaderText = "Created by"
        Me.user_name.Name = "user_name"
        Me.user_name.ReadOnly = True
        Me.user_name.Width = 83
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.ReadOnly = True
        Me.idusers.Visible = False
        '
        'idbeneficiary
        '
        Me.idbeneficiary.DataPropertyName = "idbeneficiary"
        Me.idbeneficiary.HeaderText = "idbeneficiary"
        Me.idbeneficiary.Name = "idbeneficiary"
        Me.idbeneficiary.ReadOnly = True
        Me.idbeneficiary.Visible = False
        '
        'idclient_loan
        '
        Me.idclient_loan.DataPropertyName = "idclient"
        Me.idclient_loan.HeaderText = "idclient"
        Me.idclient_loan.Name = "idclient_loan"
        Me.idclient_loan.ReadOnly = True
        Me.idclient_loan.Visible = False
        '
        'TableLayoutPanelPicture
        '
        Me.TableLayoutPanelPicture.AutoSize = True
        Me.TableLayoutPanelPicture.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelPicture.ColumnCount = 2
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.15493!))
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.84507!))
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxClient, 0, 0)
        Me.TableLayoutPanelPicture.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxSignature, 0, 2)
        Me.TableLayoutPanelPicture.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanelPicture.Location = New System.Drawing.Point(766, 0)
        Me.TableLayoutPanelPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelPicture.Name = "TableLayoutPanelPicture"
        Me.TableLayoutPanelPicture.RowCount = 5
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.Size = New System.Drawing.Size(256, 408)
        Me.TableLayoutPanelPicture.TabIndex = 12
        '
        'PictureBoxClient
        '
        Me.PictureBoxClient.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxClient, 2)
        Me.PictureBoxClient.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxClient.Name = "PictureBoxClient"
        Me.PictureBoxClient.Size = New System.Drawing.Size(126, 122)
        Me.PictureBoxClient.TabIndex = 10
        Me.PictureBoxClient.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Picture"
        '
        'PictureBoxSignature
        '
        Me.PictureBoxSignature.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxSignature, 2)
        Me.PictureBoxSignature.Location = New System.Drawing.Point(3, 151)
        Me.PictureBoxSignature.Name = "PictureBoxSignature"
        Me.PictureBoxSignature.Size = New System.Drawing.Size(250, 150)
        Me.PictureBoxSignature.TabIndex = 12
        Me.PictureBoxSignature.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 309)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Signature"
        '
        'ButtonShowImages
        '
        Me.ButtonShowImages.Location = New System.Drawing.Point(721, 429)
        Me.ButtonShowImages.Name = "ButtonShowImages"
        Me.ButtonShowImages.Size = New System.Drawing.Size(126, 28)
        Me.ButtonShowImages.TabIndex = 16
        Me.ButtonShowImages.Text = "Show Images"
        Me.ButtonShowImages.UseVisualStyleBackColor = True
        '
        'ButtonViewImage
        '
        Me.ButtonViewImage.Location = New System.Drawing.Point(721, 395)
        Me.ButtonViewImage.Name = "ButtonViewImage"
        Me.ButtonViewImage.Size = New System.Drawing.Size(126, 28)
        Me.ButtonViewImage.TabIndex = 13
        Me.ButtonViewImage.Text = "Enlarge Signature"
        Me.ButtonViewImage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel7.ColumnCount = 5
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientCodeHead, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientNameHead, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonShowImages, 3, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.TabIndex = 11
        '
        'TextBoxClientCodeHead
        '
        Me.TextBoxClientCodeHead.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientCodeHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientCodeHead.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCodeHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCodeHead.Location = New System.Drawing.Point(26, 7)
        Me.TextBoxClientCodeHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientCodeHead.Name = "TextBoxClientCodeHead"
        Me.TextBoxClientCodeHead.ReadOnly = True
        Me.TextBoxClientCodeHead.Size = New System.Drawing.Size(200, 22)
        Me.TextBoxClientCodeHead.TabIndex = 2
        Me.TextBoxClientCodeHead.TabStop = False
        '
        'TextBoxClientNameHead
        '
        Me.TextBoxClientNameHead.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientNameHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientNameHead.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientNameHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientNameHead.Location = New System.Drawing.Point(235, 7)
        Me.TextBoxClientNameHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientNameHead.Name = "TextBoxClientNameHead"
        Me.TextBoxClientNameHead.ReadOnly = True
        Me.TextBoxClientNameHead.Size = New System.Drawing.Size(760, 25)
        Me.TextBoxClientNameHead.TabIndex = 3
        Me.TextBoxClientNameHead.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmClientVerification
        '
        Me.AcceptButton = Me.ButtonSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1244, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmClientVerification"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Verification 3"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelTabControl.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TabPageLoanCurrent.PerformLayout()
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TabPageLoanHistory.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPageDebitAccounts.ResumeLayout(False)
        Me.TabPageDebitAccounts.PerformLayout()
        Me.TableLayoutPanelDebitAccounts.ResumeLayout(False)
        Me.TableLayoutPanelDebitAccounts.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TabPageAccounts.PerformLayout()
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TabPageBeneficiary.PerformLayout()
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        Me.TableLayoutPanelPicture.ResumeLayout(False)
        Me.TableLayoutPanelPicture.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDebitAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ' Controls this form has beyond frmClientVerification3's layout: the loan passbook button and
    ' the captions under the client code and name in the header.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.ButtonPrintLoan = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        '
        'ButtonPrintLoan
        '
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrintLoan, 1, 0)
        Me.ButtonPrintLoan.Location = New System.Drawing.Point(23, 3)
        Me.ButtonPrintLoan.Name = "ButtonPrintLoan"
        Me.ButtonPrintLoan.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintLoan.TabIndex = 10
        Me.ButtonPrintLoan.TabStop = False
        Me.ButtonPrintLoan.Text = "Passbook"
        Me.ButtonPrintLoan.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 1, 1)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Account Number"
        '
        'Label14
        '
        Me.TableLayoutPanel7.Controls.Add(Me.Label14, 2, 1)
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Name"
    End Sub

End Class
