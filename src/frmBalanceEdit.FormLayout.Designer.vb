Partial Class frmBalanceEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.ButtonPrintingSetup = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonPrintName = New System.Windows.Forms.Button
        Me.ButtonStatement = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageLoanCurrent = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelLoan = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewLoans = New System.Windows.Forms.DataGridView
        Me.DataGridViewLoansDetails = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonSaveForward = New System.Windows.Forms.Button
        Me.ButtonViewSummary = New System.Windows.Forms.Button
        Me.ButtonViewInterest = New System.Windows.Forms.Button
        Me.ButtonCloseLoan = New System.Windows.Forms.Button
        Me.ButtonRemoveAccount = New System.Windows.Forms.Button
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonAddForward = New System.Windows.Forms.Button
        Me.ButtonTransferCollection = New System.Windows.Forms.Button
        Me.ComboBoxLoanNumber = New System.Windows.Forms.ComboBox
        Me.CheckBoxTransferMode = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.ComboBoxRemittanceNumber = New System.Windows.Forms.ComboBox
        Me.ButtonAddRemittance = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPageLoanHistory = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewLoanHistory = New System.Windows.Forms.DataGridView
        Me.DataGridViewLoanHistoryDetail = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonMakeActive = New System.Windows.Forms.Button
        Me.TabPageGeneral = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelGeneral = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox
        Me.TextBoxAccountName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBoxEmployee_Id = New System.Windows.Forms.TextBox
        Me.CheckBoxClosed = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBoxLastName = New System.Windows.Forms.TextBox
        Me.TextBoxFirstName = New System.Windows.Forms.TextBox
        Me.TextBoxMidName = New System.Windows.Forms.TextBox
        Me.DateTimePickerMembership = New System.Windows.Forms.DateTimePicker
        Me.ComboBoxClient_Category = New System.Windows.Forms.ComboBox
        Me.ComboBoxBranch = New System.Windows.Forms.ComboBox
        Me.ComboBoxRank = New System.Windows.Forms.ComboBox
        Me.ComboBoxCluster = New System.Windows.Forms.ComboBox
        Me.ComboBoxGroup_Area = New System.Windows.Forms.ComboBox
        Me.ButtonType = New System.Windows.Forms.Button
        Me.ComboBoxClientType = New System.Windows.Forms.ComboBox
        Me.ButtonGroup = New System.Windows.Forms.Button
        Me.ButtonCluster = New System.Windows.Forms.Button
        Me.ButtonRank = New System.Windows.Forms.Button
        Me.ButtonBranch = New System.Windows.Forms.Button
        Me.TabPageAccounts = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelAccounts = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewAccounts = New System.Windows.Forms.DataGridView
        Me.DataGridViewAccountsDetails = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.ButtonRefresh = New System.Windows.Forms.Button
        Me.TextBoxLineNumber = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPageBeneficiary = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelBeneficiary = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewBeneficiary = New System.Windows.Forms.DataGridView
        Me.BindingNavigatorBeneficiary = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TableLayoutPanelPicture = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBoxClientCodeHead = New System.Windows.Forms.TextBox
        Me.TextBoxClientNameHead = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageLoanCurrent.SuspendLayout()
        Me.TableLayoutPanelLoan.SuspendLayout()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TabPageLoanHistory.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TableLayoutPanelGeneral.SuspendLayout()
        Me.TabPageAccounts.SuspendLayout()
        Me.TableLayoutPanelAccounts.SuspendLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPageBeneficiary.SuspendLayout()
        Me.TableLayoutPanelBeneficiary.SuspendLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBeneficiary.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(834, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 9
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintingSetup, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintName, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStatement, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 523)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(834, 39)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(395, 3)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSearch.TabIndex = 6
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonPrintingSetup
        '
        Me.ButtonPrintingSetup.Location = New System.Drawing.Point(557, 3)
        Me.ButtonPrintingSetup.Name = "ButtonPrintingSetup"
        Me.ButtonPrintingSetup.Size = New System.Drawing.Size(92, 23)
        Me.ButtonPrintingSetup.TabIndex = 7
        Me.ButtonPrintingSetup.TabStop = False
        Me.ButtonPrintingSetup.Text = "Printing Setup"
        Me.ButtonPrintingSetup.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(736, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonPrintName
        '
        Me.ButtonPrintName.Location = New System.Drawing.Point(655, 3)
        Me.ButtonPrintName.Name = "ButtonPrintName"
        Me.ButtonPrintName.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintName.TabIndex = 8
        Me.ButtonPrintName.TabStop = False
        Me.ButtonPrintName.Text = "Print Name"
        Me.ButtonPrintName.UseVisualStyleBackColor = True
        '
        'ButtonStatement
        '
        Me.ButtonStatement.Location = New System.Drawing.Point(476, 3)
        Me.ButtonStatement.Name = "ButtonStatement"
        Me.ButtonStatement.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStatement.TabIndex = 9
        Me.ButtonStatement.TabStop = False
        Me.ButtonStatement.Text = "Statement"
        Me.ButtonStatement.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(834, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Loan Balance Edit"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanelPicture, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 89)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(834, 431)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'TabControl1
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.TabPageLoanCurrent)
        Me.TabControl1.Controls.Add(Me.TabPageLoanHistory)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageBeneficiary)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(834, 431)
        Me.TabControl1.TabIndex = 9
        '
        'TabPageLoanCurrent
        '
        Me.TabPageLoanCurrent.Controls.Add(Me.TableLayoutPanelLoan)
        Me.TabPageLoanCurrent.Location = New System.Drawing.Point(4, 32)
        Me.TabPageLoanCurrent.Name = "TabPageLoanCurrent"
        Me.TabPageLoanCurrent.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanCurrent.Size = New System.Drawing.Size(826, 395)
        Me.TabPageLoanCurrent.TabIndex = 7
        Me.TabPageLoanCurrent.Text = "Loan Current"
        Me.TabPageLoanCurrent.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoan
        '
        Me.TableLayoutPanelLoan.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelLoan.ColumnCount = 1
        Me.TableLayoutPanelLoan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoans, 0, 0)
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoansDetails, 0, 1)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel3, 0, 4)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel8, 0, 3)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanelLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoan.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelLoan.Name = "TableLayoutPanelLoan"
        Me.TableLayoutPanelLoan.RowCount = 5
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoan.Size = New System.Drawing.Size(820, 389)
        Me.TableLayoutPanelLoan.TabIndex = 0
        '
        'DataGridViewLoans
        '
        Me.DataGridViewLoans.AllowUserToAddRows = False
        Me.DataGridViewLoans.AllowUserToDeleteRows = False
        Me.DataGridViewLoans.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoans.Name = "DataGridViewLoans"
        Me.DataGridViewLoans.ReadOnly = True
        Me.DataGridViewLoans.Size = New System.Drawing.Size(814, 94)
        Me.DataGridViewLoans.TabIndex = 0
        '
        'DataGridViewLoansDetails
        '
        Me.DataGridViewLoansDetails.AllowUserToAddRows = False
        Me.DataGridViewLoansDetails.AllowUserToDeleteRows = False
        Me.DataGridViewLoansDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoansDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewLoansDetails.Name = "DataGridViewLoansDetails"
        Me.DataGridViewLoansDetails.ReadOnly = True
        Me.DataGridViewLoansDetails.Size = New System.Drawing.Size(534, 179)
        Me.DataGridViewLoansDetails.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 7
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonSaveForward, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonViewSummary, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonViewInterest, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonCloseLoan, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonRemoveAccount, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 360)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(820, 29)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'ButtonSaveForward
        '
        Me.ButtonSaveForward.Location = New System.Drawing.Point(712, 3)
        Me.ButtonSaveForward.Name = "ButtonSaveForward"
        Me.ButtonSaveForward.Size = New System.Drawing.Size(85, 23)
        Me.ButtonSaveForward.TabIndex = 0
        Me.ButtonSaveForward.TabStop = False
        Me.ButtonSaveForward.Text = "Save CTRL+S"
        Me.ButtonSaveForward.UseVisualStyleBackColor = True
        '
        'ButtonViewSummary
        '
        Me.ButtonViewSummary.Location = New System.Drawing.Point(574, 3)
        Me.ButtonViewSummary.Name = "ButtonViewSummary"
        Me.ButtonViewSummary.Size = New System.Drawing.Size(132, 23)
        Me.ButtonViewSummary.TabIndex = 0
        Me.ButtonViewSummary.TabStop = False
        Me.ButtonViewSummary.Text = "View Summary F12"
        Me.ButtonViewSummary.UseVisualStyleBackColor = True
        '
        'ButtonViewInterest
        '
        Me.ButtonViewInterest.Location = New System.Drawing.Point(408, 3)
        Me.ButtonViewInterest.Name = "ButtonViewInterest"
        Me.ButtonViewInterest.Size = New System.Drawing.Size(160, 23)
        Me.ButtonViewInterest.TabIndex = 1
        Me.ButtonViewInterest.TabStop = False
        Me.ButtonViewInterest.Text = "View Interest/Service F11"
        Me.ButtonViewInterest.UseVisualStyleBackColor = True
        '
        'ButtonCloseLoan
        '
        Me.ButtonCloseLoan.Location = New System.Drawing.Point(327, 3)
        Me.ButtonCloseLoan.Name = "ButtonCloseLoan"
        Me.ButtonCloseLoan.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCloseLoan.TabIndex = 2
        Me.ButtonCloseLoan.TabStop = False
        Me.ButtonCloseLoan.Text = "Close Loan"
        Me.ButtonCloseLoan.UseVisualStyleBackColor = True
        '
        'ButtonRemoveAccount
        '
        Me.ButtonRemoveAccount.Location = New System.Drawing.Point(216, 3)
        Me.ButtonRemoveAccount.Name = "ButtonRemoveAccount"
        Me.ButtonRemoveAccount.Size = New System.Drawing.Size(105, 23)
        Me.ButtonRemoveAccount.TabIndex = 3
        Me.ButtonRemoveAccount.TabStop = False
        Me.ButtonRemoveAccount.Text = "Remove Account"
        Me.ButtonRemoveAccount.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel8.ColumnCount = 8
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.ButtonAddForward, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.ButtonTransferCollection, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.ComboBoxLoanNumber, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.CheckBoxTransferMode, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label6, 2, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 327)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(820, 29)
        Me.TableLayoutPanel8.TabIndex = 3
        '
        'ButtonAddForward
        '
        Me.ButtonAddForward.Location = New System.Drawing.Point(712, 3)
        Me.ButtonAddForward.Name = "ButtonAddForward"
        Me.ButtonAddForward.Size = New System.Drawing.Size(85, 23)
        Me.ButtonAddForward.TabIndex = 1
        Me.ButtonAddForward.TabStop = False
        Me.ButtonAddForward.Text = "Add Forward"
        Me.ButtonAddForward.UseVisualStyleBackColor = True
        '
        'ButtonTransferCollection
        '
        Me.ButtonTransferCollection.Location = New System.Drawing.Point(574, 3)
        Me.ButtonTransferCollection.Name = "ButtonTransferCollection"
        Me.ButtonTransferCollection.Size = New System.Drawing.Size(132, 23)
        Me.ButtonTransferCollection.TabIndex = 2
        Me.ButtonTransferCollection.TabStop = False
        Me.ButtonTransferCollection.Text = "Transfer Collection"
        Me.ButtonTransferCollection.UseVisualStyleBackColor = True
        '
        'ComboBoxLoanNumber
        '
        Me.ComboBoxLoanNumber.FormattingEnabled = True
        Me.ComboBoxLoanNumber.Items.AddRange(New Object() {"Loan 1", "Loan 2", "Loan 3"})
        Me.ComboBoxLoanNumber.Location = New System.Drawing.Point(408, 3)
        Me.ComboBoxLoanNumber.Name = "ComboBoxLoanNumber"
        Me.ComboBoxLoanNumber.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxLoanNumber.TabIndex = 3
        Me.ComboBoxLoanNumber.TabStop = False
        '
        'CheckBoxTransferMode
        '
        Me.CheckBoxTransferMode.AutoSize = True
        Me.CheckBoxTransferMode.Location = New System.Drawing.Point(186, 6)
        Me.CheckBoxTransferMode.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.CheckBoxTransferMode.Name = "CheckBoxTransferMode"
        Me.CheckBoxTransferMode.Size = New System.Drawing.Size(138, 17)
        Me.CheckBoxTransferMode.TabIndex = 4
        Me.CheckBoxTransferMode.TabStop = False
        Me.CheckBoxTransferMode.Text = "Transfer mode CTRL+T"
        Me.CheckBoxTransferMode.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(331, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Loan Number"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 6
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.ComboBoxRemittanceNumber, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.ButtonAddRemittance, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 296)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(820, 27)
        Me.TableLayoutPanel10.TabIndex = 4
        '
        'ComboBoxRemittanceNumber
        '
        Me.ComboBoxRemittanceNumber.FormattingEnabled = True
        Me.ComboBoxRemittanceNumber.Location = New System.Drawing.Point(408, 3)
        Me.ComboBoxRemittanceNumber.Name = "ComboBoxRemittanceNumber"
        Me.ComboBoxRemittanceNumber.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxRemittanceNumber.TabIndex = 0
        '
        'ButtonAddRemittance
        '
        Me.ButtonAddRemittance.Location = New System.Drawing.Point(574, 3)
        Me.ButtonAddRemittance.Name = "ButtonAddRemittance"
        Me.ButtonAddRemittance.Size = New System.Drawing.Size(132, 21)
        Me.ButtonAddRemittance.TabIndex = 1
        Me.ButtonAddRemittance.Text = "Add Remittance"
        Me.ButtonAddRemittance.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(339, 8)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "OR Number"
        '
        'TabPageLoanHistory
        '
        Me.TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageLoanHistory.Location = New System.Drawing.Point(4, 32)
        Me.TabPageLoanHistory.Name = "TabPageLoanHistory"
        Me.TabPageLoanHistory.Size = New System.Drawing.Size(826, 395)
        Me.TabPageLoanHistory.TabIndex = 8
        Me.TabPageLoanHistory.Text = "Loan History"
        Me.TabPageLoanHistory.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistory, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistoryDetail, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(600, 312)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewLoanHistory
        '
        Me.DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        Me.DataGridViewLoanHistory.Size = New System.Drawing.Size(240, 150)
        Me.DataGridViewLoanHistory.TabIndex = 0
        '
        'DataGridViewLoanHistoryDetail
        '
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 159)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(240, 113)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 1
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonMakeActive, 3, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 275)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(600, 37)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'ButtonMakeActive
        '
        Me.ButtonMakeActive.Location = New System.Drawing.Point(521, 3)
        Me.ButtonMakeActive.Name = "ButtonMakeActive"
        Me.ButtonMakeActive.Size = New System.Drawing.Size(75, 23)
        Me.ButtonMakeActive.TabIndex = 0
        Me.ButtonMakeActive.Text = "Make Active"
        Me.ButtonMakeActive.UseVisualStyleBackColor = True
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.AutoScroll = True
        Me.TabPageGeneral.Controls.Add(Me.TableLayoutPanelGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 32)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(826, 395)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelGeneral
        '
        Me.TableLayoutPanelGeneral.AutoSize = True
        Me.TableLayoutPanelGeneral.BackColor = System.Drawing.Color.Transparent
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
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelGeneral.Size = New System.Drawing.Size(820, 389)
        Me.TableLayoutPanelGeneral.TabIndex = 0
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode.Enabled = False
        Me.TextBoxClientCode.Location = New System.Drawing.Point(103, 23)
        Me.TextBoxClientCode.MaxLength = 10
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.Size = New System.Drawing.Size(193, 20)
        Me.TextBoxClientCode.TabIndex = 0
        '
        'TextBoxAccountName
        '
        Me.TextBoxAccountName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxAccountName, 3)
        Me.TextBoxAccountName.Enabled = False
        Me.TextBoxAccountName.Location = New System.Drawing.Point(103, 49)
        Me.TextBoxAccountName.MaxLength = 60
        Me.TextBoxAccountName.Name = "TextBoxAccountName"
        Me.TextBoxAccountName.Size = New System.Drawing.Size(492, 20)
        Me.TextBoxAccountName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 26)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(3, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 26)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Account Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(3, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Category"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(3, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 29)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Membership"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(3, 266)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 26)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Head Account"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox5
        '
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBox5, 3)
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(103, 269)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(492, 20)
        Me.TextBox5.TabIndex = 11
        '
        'TextBoxEmployee_Id
        '
        Me.TextBoxEmployee_Id.BackColor = System.Drawing.Color.White
        Me.TextBoxEmployee_Id.Enabled = False
        Me.TextBoxEmployee_Id.Location = New System.Drawing.Point(103, 211)
        Me.TextBoxEmployee_Id.Name = "TextBoxEmployee_Id"
        Me.TextBoxEmployee_Id.Size = New System.Drawing.Size(193, 20)
        Me.TextBoxEmployee_Id.TabIndex = 7
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.Enabled = False
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.Location = New System.Drawing.Point(513, 23)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.Size = New System.Drawing.Size(98, 17)
        Me.CheckBoxClosed.TabIndex = 18
        Me.CheckBoxClosed.Text = "Closed Account"
        Me.CheckBoxClosed.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(3, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 29)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Employee No."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(3, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 26)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Last Name"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(3, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 26)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "First Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(3, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 26)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Middle Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxLastName
        '
        Me.TextBoxLastName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxLastName, 2)
        Me.TextBoxLastName.Enabled = False
        Me.TextBoxLastName.Location = New System.Drawing.Point(103, 75)
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.Size = New System.Drawing.Size(293, 20)
        Me.TextBoxLastName.TabIndex = 2
        '
        'TextBoxFirstName
        '
        Me.TextBoxFirstName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxFirstName, 2)
        Me.TextBoxFirstName.Enabled = False
        Me.TextBoxFirstName.Location = New System.Drawing.Point(103, 101)
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.Size = New System.Drawing.Size(293, 20)
        Me.TextBoxFirstName.TabIndex = 3
        '
        'TextBoxMidName
        '
        Me.TextBoxMidName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxMidName, 2)
        Me.TextBoxMidName.Enabled = False
        Me.TextBoxMidName.Location = New System.Drawing.Point(103, 127)
        Me.TextBoxMidName.Name = "TextBoxMidName"
        Me.TextBoxMidName.Size = New System.Drawing.Size(293, 20)
        Me.TextBoxMidName.TabIndex = 4
        '
        'DateTimePickerMembership
        '
        Me.DateTimePickerMembership.Enabled = False
        Me.DateTimePickerMembership.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerMembership.Location = New System.Drawing.Point(103, 182)
        Me.DateTimePickerMembership.Name = "DateTimePickerMembership"
        Me.DateTimePickerMembership.Size = New System.Drawing.Size(193, 20)
        Me.DateTimePickerMembership.TabIndex = 6
        '
        'ComboBoxClient_Category
        '
        Me.ComboBoxClient_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClient_Category.Enabled = False
        Me.ComboBoxClient_Category.FormattingEnabled = True
        Me.ComboBoxClient_Category.Location = New System.Drawing.Point(103, 153)
        Me.ComboBoxClient_Category.Name = "ComboBoxClient_Category"
        Me.ComboBoxClient_Category.Size = New System.Drawing.Size(193, 21)
        Me.ComboBoxClient_Category.TabIndex = 5
        '
        'ComboBoxBranch
        '
        Me.ComboBoxBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBranch.Enabled = False
        Me.ComboBoxBranch.FormattingEnabled = True
        Me.ComboBoxBranch.Location = New System.Drawing.Point(103, 240)
        Me.ComboBoxBranch.Name = "ComboBoxBranch"
        Me.ComboBoxBranch.Size = New System.Drawing.Size(193, 21)
        Me.ComboBoxBranch.TabIndex = 25
        '
        'ComboBoxRank
        '
        Me.ComboBoxRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRank.Enabled = False
        Me.ComboBoxRank.FormattingEnabled = True
        Me.ComboBoxRank.Location = New System.Drawing.Point(513, 240)
        Me.ComboBoxRank.Name = "ComboBoxRank"
        Me.ComboBoxRank.Size = New System.Drawing.Size(193, 21)
        Me.ComboBoxRank.TabIndex = 10
        '
        'ComboBoxCluster
        '
        Me.ComboBoxCluster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCluster.Enabled = False
        Me.ComboBoxCluster.FormattingEnabled = True
        Me.ComboBoxCluster.Location = New System.Drawing.Point(513, 211)
        Me.ComboBoxCluster.Name = "ComboBoxCluster"
        Me.ComboBoxCluster.Size = New System.Drawing.Size(193, 21)
        Me.ComboBoxCluster.TabIndex = 9
        '
        'ComboBoxGroup_Area
        '
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.Enabled = False
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(513, 182)
        Me.ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        Me.ComboBoxGroup_Area.Size = New System.Drawing.Size(193, 21)
        Me.ComboBoxGroup_Area.TabIndex = 8
        '
        'ButtonType
        '
        Me.ButtonType.Enabled = False
        Me.ButtonType.Location = New System.Drawing.Point(413, 153)
        Me.ButtonType.Name = "ButtonType"
        Me.ButtonType.Size = New System.Drawing.Size(75, 23)
        Me.ButtonType.TabIndex = 26
        Me.ButtonType.Text = "Type"
        Me.ButtonType.UseVisualStyleBackColor = True
        '
        'ComboBoxClientType
        '
        Me.ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClientType.Enabled = False
        Me.ComboBoxClientType.FormattingEnabled = True
        Me.ComboBoxClientType.Location = New System.Drawing.Point(513, 153)
        Me.ComboBoxClientType.Name = "ComboBoxClientType"
        Me.ComboBoxClientType.Size = New System.Drawing.Size(193, 21)
        Me.ComboBoxClientType.TabIndex = 27
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Enabled = False
        Me.ButtonGroup.Location = New System.Drawing.Point(413, 182)
        Me.ButtonGroup.Name = "ButtonGroup"
        Me.ButtonGroup.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGroup.TabIndex = 28
        Me.ButtonGroup.Text = "Group"
        Me.ButtonGroup.UseVisualStyleBackColor = True
        '
        'ButtonCluster
        '
        Me.ButtonCluster.Enabled = False
        Me.ButtonCluster.Location = New System.Drawing.Point(413, 211)
        Me.ButtonCluster.Name = "ButtonCluster"
        Me.ButtonCluster.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCluster.TabIndex = 29
        Me.ButtonCluster.Text = "Cluster"
        Me.ButtonCluster.UseVisualStyleBackColor = True
        '
        'ButtonRank
        '
        Me.ButtonRank.Enabled = False
        Me.ButtonRank.Location = New System.Drawing.Point(413, 240)
        Me.ButtonRank.Name = "ButtonRank"
        Me.ButtonRank.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRank.TabIndex = 30
        Me.ButtonRank.Text = "Rank"
        Me.ButtonRank.UseVisualStyleBackColor = True
        '
        'ButtonBranch
        '
        Me.ButtonBranch.Enabled = False
        Me.ButtonBranch.Location = New System.Drawing.Point(3, 240)
        Me.ButtonBranch.Name = "ButtonBranch"
        Me.ButtonBranch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBranch.TabIndex = 31
        Me.ButtonBranch.Text = "Branch"
        Me.ButtonBranch.UseVisualStyleBackColor = True
        '
        'TabPageAccounts
        '
        Me.TabPageAccounts.Controls.Add(Me.TableLayoutPanelAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 32)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(826, 395)
        Me.TabPageAccounts.TabIndex = 1
        Me.TabPageAccounts.Text = "Accounts"
        Me.TabPageAccounts.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelAccounts
        '
        Me.TableLayoutPanelAccounts.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelAccounts.ColumnCount = 1
        Me.TableLayoutPanelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccounts, 0, 0)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccountsDetails, 0, 1)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanelAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAccounts.Name = "TableLayoutPanelAccounts"
        Me.TableLayoutPanelAccounts.RowCount = 3
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(820, 389)
        Me.TableLayoutPanelAccounts.TabIndex = 0
        '
        'DataGridViewAccounts
        '
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(814, 94)
        Me.DataGridViewAccounts.TabIndex = 0
        Me.DataGridViewAccounts.TabStop = False
        '
        'DataGridViewAccountsDetails
        '
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(814, 254)
        Me.DataGridViewAccountsDetails.TabIndex = 1
        Me.DataGridViewAccountsDetails.TabStop = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel9.ColumnCount = 6
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrint, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonRefresh, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxLineNumber, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 360)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(820, 29)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(606, 3)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrint.TabIndex = 0
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "Print Passbook-F8"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(722, 3)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 1
        Me.ButtonRefresh.TabStop = False
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'TextBoxLineNumber
        '
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(483, 3)
        Me.TextBoxLineNumber.MaxLength = 2
        Me.TextBoxLineNumber.Name = "TextBoxLineNumber"
        Me.TextBoxLineNumber.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumber.TabIndex = 0
        Me.TextBoxLineNumber.Text = "1"
        Me.TextBoxLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(533, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 29)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Line Number"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageBeneficiary
        '
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 32)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(826, 395)
        Me.TabPageBeneficiary.TabIndex = 4
        Me.TabPageBeneficiary.Text = "Beneficiary"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelBeneficiary
        '
        Me.TableLayoutPanelBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelBeneficiary.ColumnCount = 3
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.DataGridViewBeneficiary, 1, 1)
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.BindingNavigatorBeneficiary, 1, 2)
        Me.TableLayoutPanelBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBeneficiary.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBeneficiary.Name = "TableLayoutPanelBeneficiary"
        Me.TableLayoutPanelBeneficiary.RowCount = 4
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(820, 389)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        '
        'DataGridViewBeneficiary
        '
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.ReadOnly = True
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(774, 318)
        Me.DataGridViewBeneficiary.TabIndex = 0
        '
        'BindingNavigatorBeneficiary
        '
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Lavender
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 344)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(780, 25)
        Me.BindingNavigatorBeneficiary.TabIndex = 1
        Me.BindingNavigatorBeneficiary.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TableLayoutPanelPicture
        '
        Me.TableLayoutPanelPicture.AutoSize = True
        Me.TableLayoutPanelPicture.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelPicture.ColumnCount = 2
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPicture.Location = New System.Drawing.Point(834, 0)
        Me.TableLayoutPanelPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelPicture.Name = "TableLayoutPanelPicture"
        Me.TableLayoutPanelPicture.RowCount = 4
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.Size = New System.Drawing.Size(1, 431)
        Me.TableLayoutPanelPicture.TabIndex = 12
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label14, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientCodeHead, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientNameHead, 3, 1)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(403, 49)
        Me.TableLayoutPanel7.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Code"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 24)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Name"
        '
        'TextBoxClientCodeHead
        '
        Me.TextBoxClientCodeHead.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCodeHead.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCodeHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCodeHead.Location = New System.Drawing.Point(75, 0)
        Me.TextBoxClientCodeHead.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.TextBoxClientCodeHead.Name = "TextBoxClientCodeHead"
        Me.TextBoxClientCodeHead.ReadOnly = True
        Me.TextBoxClientCodeHead.Size = New System.Drawing.Size(142, 23)
        Me.TextBoxClientCodeHead.TabIndex = 2
        Me.TextBoxClientCodeHead.TabStop = False
        '
        'TextBoxClientNameHead
        '
        Me.TextBoxClientNameHead.BackColor = System.Drawing.Color.White
        Me.TextBoxClientNameHead.Font = New System.Drawing.Font("Microsoft YaHei", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientNameHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientNameHead.Location = New System.Drawing.Point(75, 25)
        Me.TextBoxClientNameHead.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.TextBoxClientNameHead.Name = "TextBoxClientNameHead"
        Me.TextBoxClientNameHead.ReadOnly = True
        Me.TextBoxClientNameHead.Size = New System.Drawing.Size(328, 23)
        Me.TextBoxClientNameHead.TabIndex = 3
        Me.TextBoxClientNameHead.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Account Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Account Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn3.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'frmBalanceEdit
        '
        Me.AcceptButton = Me.ButtonSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 562)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmBalanceEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Balance Edit"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
