Partial Class frmClientVerificationDALRENO
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle20 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle21 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle25 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle26 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle30 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle31 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle32 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle33 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle34 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle35 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle37 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle27 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle28 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle29 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle36 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle39 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle42 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle45 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle48 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle51 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle54 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle55 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle56 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle57 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle58 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle59 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle46 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle47 = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.ButtonPrintingSetup = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonPrintName = New System.Windows.Forms.Button
        Me.ButtonStatement = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanelTabControl = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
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
        Me.TabPageLoanCurrent = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelLoan = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewLoans = New System.Windows.Forms.DataGridView
        Me.DataGridViewLoansDetails = New System.Windows.Forms.DataGridView
        Me.doc_date = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.capcon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.withdrawal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.balance_capcon = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Loan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.payment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.balance_loan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonRefreshLoan = New System.Windows.Forms.Button
        Me.ButtonPrintLoan = New System.Windows.Forms.Button
        Me.TextBoxLineNumberLoans = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPageSavingsTime = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.ButtonPrintPassbookSavings = New System.Windows.Forms.Button
        Me.TextBoxLineNumberSavings = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.DataGridViewSavingsTime = New System.Windows.Forms.DataGridView
        Me.doc_date1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Savings = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Withdrawal1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.balance_savings = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Time_Dep = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.withdrawal2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.balance_time = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPageAccounts = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelAccounts = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewAccounts = New System.Windows.Forms.DataGridView
        Me.DataGridViewAccountsDetails = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.ButtonRefresh = New System.Windows.Forms.Button
        Me.TextBoxLineNumber = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPageLoanHistory = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewLoanHistory = New System.Windows.Forms.DataGridView
        Me.DataGridViewLoanHistoryDetail = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.TabPageBeneficiary = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelBeneficiary = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewBeneficiary = New System.Windows.Forms.DataGridView
        Me.BindingNavigatorBeneficiary = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TableLayoutPanelPicture = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBoxClient = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PictureBoxSignature = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ButtonViewImage = New System.Windows.Forms.Button
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxClientCodeHead = New System.Windows.Forms.TextBox
        Me.TextBoxClientNameHead = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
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
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelTabControl.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TableLayoutPanelGeneral.SuspendLayout()
        Me.TabPageLoanCurrent.SuspendLayout()
        Me.TableLayoutPanelLoan.SuspendLayout()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPageSavingsTime.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.DataGridViewSavingsTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAccounts.SuspendLayout()
        Me.TableLayoutPanelAccounts.SuspendLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPageLoanHistory.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBeneficiary.SuspendLayout()
        Me.TableLayoutPanelBeneficiary.SuspendLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBeneficiary.SuspendLayout()
        Me.TableLayoutPanelPicture.SuspendLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTabControl, 0, 2)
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1034, 601)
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 562)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1034, 39)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(595, 3)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSearch.TabIndex = 6
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonPrintingSetup
        '
        Me.ButtonPrintingSetup.Location = New System.Drawing.Point(757, 3)
        Me.ButtonPrintingSetup.Name = "ButtonPrintingSetup"
        Me.ButtonPrintingSetup.Size = New System.Drawing.Size(92, 23)
        Me.ButtonPrintingSetup.TabIndex = 7
        Me.ButtonPrintingSetup.TabStop = False
        Me.ButtonPrintingSetup.Text = "Printing Setup"
        Me.ButtonPrintingSetup.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(936, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonPrintName
        '
        Me.ButtonPrintName.Location = New System.Drawing.Point(855, 3)
        Me.ButtonPrintName.Name = "ButtonPrintName"
        Me.ButtonPrintName.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintName.TabIndex = 8
        Me.ButtonPrintName.TabStop = False
        Me.ButtonPrintName.Text = "Print Name"
        Me.ButtonPrintName.UseVisualStyleBackColor = True
        '
        'ButtonStatement
        '
        Me.ButtonStatement.Location = New System.Drawing.Point(676, 3)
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
        Me.LabelTitle.Size = New System.Drawing.Size(1034, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Account Verification 2"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTabControl
        '
        Me.TableLayoutPanelTabControl.AutoSize = True
        Me.TableLayoutPanelTabControl.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTabControl.ColumnCount = 3
        Me.TableLayoutPanelTabControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTabControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelTabControl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTabControl.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanelTabControl.Controls.Add(Me.TableLayoutPanelPicture, 2, 0)
        Me.TableLayoutPanelTabControl.Controls.Add(Me.ButtonViewImage, 2, 1)
        Me.TableLayoutPanelTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTabControl.Location = New System.Drawing.Point(6, 92)
        Me.TableLayoutPanelTabControl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelTabControl.Name = "TableLayoutPanelTabControl"
        Me.TableLayoutPanelTabControl.RowCount = 2
        Me.TableLayoutPanelTabControl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTabControl.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTabControl.Size = New System.Drawing.Size(1022, 467)
        Me.TableLayoutPanelTabControl.TabIndex = 10
        '
        'TabControl1
        '
        Me.TableLayoutPanelTabControl.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageLoanCurrent)
        Me.TabControl1.Controls.Add(Me.TabPageSavingsTime)
        Me.TabControl1.Controls.Add(Me.TabPageAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageLoanHistory)
        Me.TabControl1.Controls.Add(Me.TabPageBeneficiary)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(766, 438)
        Me.TabControl1.TabIndex = 9
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.AutoScroll = True
        Me.TabPageGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageGeneral.Controls.Add(Me.TableLayoutPanelGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 32)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(758, 402)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelGeneral
        '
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
        Me.TableLayoutPanelGeneral.Size = New System.Drawing.Size(752, 396)
        Me.TableLayoutPanelGeneral.TabIndex = 0
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxClientCode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxClientCode.MaxLength = 10
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.ReadOnly = True
        Me.TextBoxClientCode.Size = New System.Drawing.Size(174, 22)
        Me.TextBoxClientCode.TabIndex = 0
        '
        'TextBoxAccountName
        '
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
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(3, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Account Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(3, 140)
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
        Me.Label5.Location = New System.Drawing.Point(3, 169)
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
        Me.Label10.Location = New System.Drawing.Point(3, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 28)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Head Account"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBox5, 3)
        Me.TextBox5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(103, 259)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(454, 22)
        Me.TextBox5.TabIndex = 11
        '
        'TextBoxEmployee_Id
        '
        Me.TextBoxEmployee_Id.BackColor = System.Drawing.Color.White
        Me.TextBoxEmployee_Id.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEmployee_Id.Location = New System.Drawing.Point(103, 201)
        Me.TextBoxEmployee_Id.Name = "TextBoxEmployee_Id"
        Me.TextBoxEmployee_Id.ReadOnly = True
        Me.TextBoxEmployee_Id.Size = New System.Drawing.Size(174, 22)
        Me.TextBoxEmployee_Id.TabIndex = 7
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.Enabled = False
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.Location = New System.Drawing.Point(479, 23)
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
        Me.Label9.Location = New System.Drawing.Point(3, 198)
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
        Me.Label11.Location = New System.Drawing.Point(3, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 24)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Last Name"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(3, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 24)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "First Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(3, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 24)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Middle Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxLastName
        '
        Me.TextBoxLastName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxLastName, 2)
        Me.TextBoxLastName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLastName.Location = New System.Drawing.Point(100, 68)
        Me.TextBoxLastName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.ReadOnly = True
        Me.TextBoxLastName.Size = New System.Drawing.Size(274, 22)
        Me.TextBoxLastName.TabIndex = 2
        '
        'TextBoxFirstName
        '
        Me.TextBoxFirstName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxFirstName, 2)
        Me.TextBoxFirstName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFirstName.Location = New System.Drawing.Point(100, 92)
        Me.TextBoxFirstName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.ReadOnly = True
        Me.TextBoxFirstName.Size = New System.Drawing.Size(274, 22)
        Me.TextBoxFirstName.TabIndex = 3
        '
        'TextBoxMidName
        '
        Me.TextBoxMidName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxMidName, 2)
        Me.TextBoxMidName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMidName.Location = New System.Drawing.Point(100, 116)
        Me.TextBoxMidName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxMidName.Name = "TextBoxMidName"
        Me.TextBoxMidName.ReadOnly = True
        Me.TextBoxMidName.Size = New System.Drawing.Size(274, 22)
        Me.TextBoxMidName.TabIndex = 4
        '
        'DateTimePickerMembership
        '
        Me.DateTimePickerMembership.Enabled = False
        Me.DateTimePickerMembership.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerMembership.Location = New System.Drawing.Point(103, 172)
        Me.DateTimePickerMembership.Name = "DateTimePickerMembership"
        Me.DateTimePickerMembership.Size = New System.Drawing.Size(174, 20)
        Me.DateTimePickerMembership.TabIndex = 6
        '
        'ComboBoxClient_Category
        '
        Me.ComboBoxClient_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClient_Category.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxClient_Category.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClient_Category.FormattingEnabled = True
        Me.ComboBoxClient_Category.Location = New System.Drawing.Point(103, 143)
        Me.ComboBoxClient_Category.Name = "ComboBoxClient_Category"
        Me.ComboBoxClient_Category.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxClient_Category.TabIndex = 5
        '
        'ComboBoxBranch
        '
        Me.ComboBoxBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBranch.Enabled = False
        Me.ComboBoxBranch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxBranch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBranch.FormattingEnabled = True
        Me.ComboBoxBranch.Location = New System.Drawing.Point(103, 230)
        Me.ComboBoxBranch.Name = "ComboBoxBranch"
        Me.ComboBoxBranch.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxBranch.TabIndex = 25
        '
        'ComboBoxRank
        '
        Me.ComboBoxRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRank.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxRank.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRank.FormattingEnabled = True
        Me.ComboBoxRank.Location = New System.Drawing.Point(479, 230)
        Me.ComboBoxRank.Name = "ComboBoxRank"
        Me.ComboBoxRank.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxRank.TabIndex = 10
        '
        'ComboBoxCluster
        '
        Me.ComboBoxCluster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCluster.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxCluster.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCluster.FormattingEnabled = True
        Me.ComboBoxCluster.Location = New System.Drawing.Point(479, 201)
        Me.ComboBoxCluster.Name = "ComboBoxCluster"
        Me.ComboBoxCluster.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxCluster.TabIndex = 9
        '
        'ComboBoxGroup_Area
        '
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxGroup_Area.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(479, 172)
        Me.ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        Me.ComboBoxGroup_Area.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxGroup_Area.TabIndex = 8
        '
        'ButtonType
        '
        Me.ButtonType.Enabled = False
        Me.ButtonType.Location = New System.Drawing.Point(379, 143)
        Me.ButtonType.Name = "ButtonType"
        Me.ButtonType.Size = New System.Drawing.Size(75, 23)
        Me.ButtonType.TabIndex = 26
        Me.ButtonType.Text = "Type"
        Me.ButtonType.UseVisualStyleBackColor = True
        '
        'ComboBoxClientType
        '
        Me.ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClientType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxClientType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClientType.FormattingEnabled = True
        Me.ComboBoxClientType.Location = New System.Drawing.Point(479, 143)
        Me.ComboBoxClientType.Name = "ComboBoxClientType"
        Me.ComboBoxClientType.Size = New System.Drawing.Size(174, 21)
        Me.ComboBoxClientType.TabIndex = 27
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Enabled = False
        Me.ButtonGroup.Location = New System.Drawing.Point(379, 172)
        Me.ButtonGroup.Name = "ButtonGroup"
        Me.ButtonGroup.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGroup.TabIndex = 28
        Me.ButtonGroup.Text = "Group"
        Me.ButtonGroup.UseVisualStyleBackColor = True
        '
        'ButtonCluster
        '
        Me.ButtonCluster.Enabled = False
        Me.ButtonCluster.Location = New System.Drawing.Point(379, 201)
        Me.ButtonCluster.Name = "ButtonCluster"
        Me.ButtonCluster.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCluster.TabIndex = 29
        Me.ButtonCluster.Text = "Cluster"
        Me.ButtonCluster.UseVisualStyleBackColor = True
        '
        'ButtonRank
        '
        Me.ButtonRank.Enabled = False
        Me.ButtonRank.Location = New System.Drawing.Point(379, 230)
        Me.ButtonRank.Name = "ButtonRank"
        Me.ButtonRank.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRank.TabIndex = 30
        Me.ButtonRank.Text = "Rank"
        Me.ButtonRank.UseVisualStyleBackColor = True
        '
        'ButtonBranch
        '
        Me.ButtonBranch.Enabled = False
        Me.ButtonBranch.Location = New System.Drawing.Point(3, 230)
        Me.ButtonBranch.Name = "ButtonBranch"
        Me.ButtonBranch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBranch.TabIndex = 31
        Me.ButtonBranch.Text = "Branch"
        Me.ButtonBranch.UseVisualStyleBackColor = True
        '
        'TabPageLoanCurrent
        '
        Me.TabPageLoanCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageLoanCurrent.Controls.Add(Me.TableLayoutPanelLoan)
        Me.TabPageLoanCurrent.Location = New System.Drawing.Point(4, 32)
        Me.TabPageLoanCurrent.Name = "TabPageLoanCurrent"
        Me.TabPageLoanCurrent.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanCurrent.Size = New System.Drawing.Size(758, 413)
        Me.TabPageLoanCurrent.TabIndex = 7
        Me.TabPageLoanCurrent.Text = "CAPCON-LOAN"
        Me.TabPageLoanCurrent.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoan
        '
        Me.TableLayoutPanelLoan.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelLoan.ColumnCount = 1
        Me.TableLayoutPanelLoan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoans, 0, 0)
        Me.TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoansDetails, 0, 1)
        Me.TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanelLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoan.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelLoan.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLoan.Name = "TableLayoutPanelLoan"
        Me.TableLayoutPanelLoan.RowCount = 3
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoan.Size = New System.Drawing.Size(752, 407)
        Me.TableLayoutPanelLoan.TabIndex = 0
        '
        'DataGridViewLoans
        '
        Me.DataGridViewLoans.AllowUserToAddRows = False
        Me.DataGridViewLoans.AllowUserToDeleteRows = False
        Me.DataGridViewLoans.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridViewLoans.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoans.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoans.Name = "DataGridViewLoans"
        Me.DataGridViewLoans.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoans.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewLoans.Size = New System.Drawing.Size(602, 94)
        Me.DataGridViewLoans.TabIndex = 0
        '
        'DataGridViewLoansDetails
        '
        Me.DataGridViewLoansDetails.AllowUserToAddRows = False
        Me.DataGridViewLoansDetails.AllowUserToDeleteRows = False
        Me.DataGridViewLoansDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoansDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewLoansDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoansDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_date, Me.capcon, Me.withdrawal, Me.balance_capcon, Me.Loan, Me.payment, Me.balance_loan})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoansDetails.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewLoansDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoansDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewLoansDetails.Name = "DataGridViewLoansDetails"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoansDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewLoansDetails.Size = New System.Drawing.Size(746, 272)
        Me.DataGridViewLoansDetails.TabIndex = 1
        '
        'doc_date
        '
        Me.doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "MM/dd/yy"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.doc_date.DefaultCellStyle = DataGridViewCellStyle22
        Me.doc_date.HeaderText = "Date"
        Me.doc_date.Name = "doc_date"
        Me.doc_date.ReadOnly = True
        Me.doc_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_date.Width = 70
        '
        'capcon
        '
        Me.capcon.DataPropertyName = "capcon"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "n2"
        Me.capcon.DefaultCellStyle = DataGridViewCellStyle23
        Me.capcon.HeaderText = "CAPCON"
        Me.capcon.Name = "capcon"
        Me.capcon.ReadOnly = True
        Me.capcon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'withdrawal
        '
        Me.withdrawal.DataPropertyName = "withdrawal"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "n2"
        Me.withdrawal.DefaultCellStyle = DataGridViewCellStyle24
        Me.withdrawal.HeaderText = "Withdrawal"
        Me.withdrawal.Name = "withdrawal"
        Me.withdrawal.ReadOnly = True
        Me.withdrawal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'balance_capcon
        '
        Me.balance_capcon.DataPropertyName = "balance_capcon"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.balance_capcon.DefaultCellStyle = DataGridViewCellStyle3
        Me.balance_capcon.HeaderText = "Balance"
        Me.balance_capcon.Name = "balance_capcon"
        Me.balance_capcon.ReadOnly = True
        Me.balance_capcon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Loan
        '
        Me.Loan.DataPropertyName = "Loan"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.Loan.DefaultCellStyle = DataGridViewCellStyle4
        Me.Loan.HeaderText = "Loan"
        Me.Loan.Name = "Loan"
        Me.Loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'payment
        '
        Me.payment.DataPropertyName = "payment"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "n2"
        Me.payment.DefaultCellStyle = DataGridViewCellStyle25
        Me.payment.HeaderText = "Payment"
        Me.payment.Name = "payment"
        Me.payment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'balance_loan
        '
        Me.balance_loan.DataPropertyName = "balance_loan"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "n2"
        Me.balance_loan.DefaultCellStyle = DataGridViewCellStyle26
        Me.balance_loan.HeaderText = "Balance"
        Me.balance_loan.Name = "balance_loan"
        Me.balance_loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonRefreshLoan, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrintLoan, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxLineNumberLoans, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 378)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(752, 29)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'ButtonRefreshLoan
        '
        Me.ButtonRefreshLoan.Location = New System.Drawing.Point(654, 3)
        Me.ButtonRefreshLoan.Name = "ButtonRefreshLoan"
        Me.ButtonRefreshLoan.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefreshLoan.TabIndex = 0
        Me.ButtonRefreshLoan.Text = "Refresh"
        Me.ButtonRefreshLoan.UseVisualStyleBackColor = True
        '
        'ButtonPrintLoan
        '
        Me.ButtonPrintLoan.Location = New System.Drawing.Point(538, 3)
        Me.ButtonPrintLoan.Name = "ButtonPrintLoan"
        Me.ButtonPrintLoan.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintLoan.TabIndex = 1
        Me.ButtonPrintLoan.Text = "Print Passbook-F8"
        Me.ButtonPrintLoan.UseVisualStyleBackColor = True
        '
        'TextBoxLineNumberLoans
        '
        Me.TextBoxLineNumberLoans.Location = New System.Drawing.Point(413, 3)
        Me.TextBoxLineNumberLoans.MaxLength = 2
        Me.TextBoxLineNumberLoans.Name = "TextBoxLineNumberLoans"
        Me.TextBoxLineNumberLoans.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberLoans.TabIndex = 2
        Me.TextBoxLineNumberLoans.Text = "1"
        Me.TextBoxLineNumberLoans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(464, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Line Number"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(321, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(10, 6, 10, 0)
        Me.Label17.Size = New System.Drawing.Size(86, 19)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "F12 - Details"
        '
        'TabPageSavingsTime
        '
        Me.TabPageSavingsTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageSavingsTime.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPageSavingsTime.Location = New System.Drawing.Point(4, 32)
        Me.TabPageSavingsTime.Name = "TabPageSavingsTime"
        Me.TabPageSavingsTime.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSavingsTime.Size = New System.Drawing.Size(758, 413)
        Me.TabPageSavingsTime.TabIndex = 9
        Me.TabPageSavingsTime.Text = "SAVINGS-TIME"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.DataGridViewSavingsTime, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(752, 407)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel10.ColumnCount = 8
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 6, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.ButtonPrintPassbookSavings, 5, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TextBoxLineNumberSavings, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label16, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(0, 378)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(752, 29)
        Me.TableLayoutPanel10.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(654, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ButtonPrintPassbookSavings
        '
        Me.ButtonPrintPassbookSavings.Location = New System.Drawing.Point(538, 3)
        Me.ButtonPrintPassbookSavings.Name = "ButtonPrintPassbookSavings"
        Me.ButtonPrintPassbookSavings.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintPassbookSavings.TabIndex = 1
        Me.ButtonPrintPassbookSavings.Text = "Print Passbook-F8"
        Me.ButtonPrintPassbookSavings.UseVisualStyleBackColor = True
        '
        'TextBoxLineNumberSavings
        '
        Me.TextBoxLineNumberSavings.Location = New System.Drawing.Point(413, 3)
        Me.TextBoxLineNumberSavings.MaxLength = 2
        Me.TextBoxLineNumberSavings.Name = "TextBoxLineNumberSavings"
        Me.TextBoxLineNumberSavings.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberSavings.TabIndex = 2
        Me.TextBoxLineNumberSavings.Text = "1"
        Me.TextBoxLineNumberSavings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(464, 6)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Line Number"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(321, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(10, 6, 10, 0)
        Me.Label18.Size = New System.Drawing.Size(86, 19)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "F12 - Details"
        '
        'DataGridViewSavingsTime
        '
        Me.DataGridViewSavingsTime.AllowUserToAddRows = False
        Me.DataGridViewSavingsTime.AllowUserToDeleteRows = False
        Me.DataGridViewSavingsTime.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewSavingsTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSavingsTime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_date1, Me.Savings, Me.Withdrawal1, Me.balance_savings, Me.Time_Dep, Me.withdrawal2, Me.balance_time})
        Me.DataGridViewSavingsTime.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewSavingsTime.Name = "DataGridViewSavingsTime"
        Me.DataGridViewSavingsTime.Size = New System.Drawing.Size(715, 150)
        Me.DataGridViewSavingsTime.TabIndex = 4
        '
        'doc_date1
        '
        Me.doc_date1.DataPropertyName = "doc_date"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "MM/dd/yy"
        Me.doc_date1.DefaultCellStyle = DataGridViewCellStyle30
        Me.doc_date1.HeaderText = "Date"
        Me.doc_date1.Name = "doc_date1"
        Me.doc_date1.ReadOnly = True
        Me.doc_date1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_date1.Width = 70
        '
        'Savings
        '
        Me.Savings.DataPropertyName = "Savings"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "n2"
        Me.Savings.DefaultCellStyle = DataGridViewCellStyle31
        Me.Savings.HeaderText = "Savings"
        Me.Savings.Name = "Savings"
        Me.Savings.ReadOnly = True
        Me.Savings.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Withdrawal1
        '
        Me.Withdrawal1.DataPropertyName = "withdrawal1"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "n2"
        Me.Withdrawal1.DefaultCellStyle = DataGridViewCellStyle32
        Me.Withdrawal1.HeaderText = "Withdrawal"
        Me.Withdrawal1.Name = "Withdrawal1"
        Me.Withdrawal1.ReadOnly = True
        Me.Withdrawal1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'balance_savings
        '
        Me.balance_savings.DataPropertyName = "balance_savings"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "n2"
        Me.balance_savings.DefaultCellStyle = DataGridViewCellStyle33
        Me.balance_savings.HeaderText = "Balance"
        Me.balance_savings.Name = "balance_savings"
        Me.balance_savings.ReadOnly = True
        Me.balance_savings.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Time_Dep
        '
        Me.Time_Dep.DataPropertyName = "Time_Dep"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "n2"
        Me.Time_Dep.DefaultCellStyle = DataGridViewCellStyle34
        Me.Time_Dep.HeaderText = "Time Dep"
        Me.Time_Dep.Name = "Time_Dep"
        Me.Time_Dep.ReadOnly = True
        Me.Time_Dep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'withdrawal2
        '
        Me.withdrawal2.DataPropertyName = "withdrawal2"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "n2"
        Me.withdrawal2.DefaultCellStyle = DataGridViewCellStyle35
        Me.withdrawal2.HeaderText = "Withdrawal"
        Me.withdrawal2.Name = "withdrawal2"
        Me.withdrawal2.ReadOnly = True
        Me.withdrawal2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'balance_time
        '
        Me.balance_time.DataPropertyName = "balance_time"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "n2"
        Me.balance_time.DefaultCellStyle = DataGridViewCellStyle37
        Me.balance_time.HeaderText = "Balance"
        Me.balance_time.Name = "balance_time"
        Me.balance_time.ReadOnly = True
        Me.balance_time.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPageAccounts
        '
        Me.TabPageAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAccounts.Controls.Add(Me.TableLayoutPanelAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 32)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(758, 413)
        Me.TabPageAccounts.TabIndex = 1
        Me.TabPageAccounts.Text = "Accounts"
        Me.TabPageAccounts.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelAccounts
        '
        Me.TableLayoutPanelAccounts.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(752, 407)
        Me.TableLayoutPanelAccounts.TabIndex = 0
        '
        'DataGridViewAccounts
        '
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccounts.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(746, 94)
        Me.DataGridViewAccounts.TabIndex = 0
        Me.DataGridViewAccounts.TabStop = False
        '
        'DataGridViewAccountsDetails
        '
        Me.DataGridViewAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccountsDetails.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(746, 272)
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
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 378)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(752, 29)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(538, 3)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrint.TabIndex = 0
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "Print Passbook-F8"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(654, 3)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 1
        Me.ButtonRefresh.TabStop = False
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'TextBoxLineNumber
        '
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(415, 3)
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
        Me.Label4.Location = New System.Drawing.Point(465, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 29)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Line Number"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageLoanHistory
        '
        Me.TabPageLoanHistory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageLoanHistory.Location = New System.Drawing.Point(4, 32)
        Me.TabPageLoanHistory.Name = "TabPageLoanHistory"
        Me.TabPageLoanHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanHistory.Size = New System.Drawing.Size(758, 413)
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
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(752, 407)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewLoanHistory
        '
        Me.DataGridViewLoanHistory.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistory.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewLoanHistory.Size = New System.Drawing.Size(590, 150)
        Me.DataGridViewLoanHistory.TabIndex = 0
        '
        'DataGridViewLoanHistoryDetail
        '
        Me.DataGridViewLoanHistoryDetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistoryDetail.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 159)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(590, 113)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 1
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 275)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(502, 37)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'TabPageBeneficiary
        '
        Me.TabPageBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 32)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(758, 413)
        Me.TabPageBeneficiary.TabIndex = 4
        Me.TabPageBeneficiary.Text = "Beneficiary"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelBeneficiary
        '
        Me.TableLayoutPanelBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(752, 407)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        '
        'DataGridViewBeneficiary
        '
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBeneficiary.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.ReadOnly = True
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(706, 336)
        Me.DataGridViewBeneficiary.TabIndex = 0
        '
        'BindingNavigatorBeneficiary
        '
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 362)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(712, 25)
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
        'ButtonViewImage
        '
        Me.ButtonViewImage.Location = New System.Drawing.Point(769, 441)
        Me.ButtonViewImage.Name = "ButtonViewImage"
        Me.ButtonViewImage.Size = New System.Drawing.Size(141, 23)
        Me.ButtonViewImage.TabIndex = 13
        Me.ButtonViewImage.TabStop = False
        Me.ButtonViewImage.Text = "View Large Image (Ctrl+V)"
        Me.ButtonViewImage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel7.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientCodeHead, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientNameHead, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label14, 2, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(6, 25)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1022, 65)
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
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 45)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Account Number"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(235, 45)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Name"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "client_code"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "MM/dd/yy"
        DataGridViewCellStyle36.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn1.HeaderText = "Account Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "account_name"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "n2"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn2.HeaderText = "Account Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "idclient"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "n2"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn3.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "balance_capcon"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "n2"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn4.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Loan"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "n2"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn5.HeaderText = "Loan"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "payment"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.Format = "n2"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle51
        Me.DataGridViewTextBoxColumn6.HeaderText = "Payment"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "balance_loan"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn7.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "line_number"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Format = "MM/dd/yy"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridViewTextBoxColumn8.HeaderText = "line_number"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 70
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Savings"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle56.Format = "n2"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewTextBoxColumn9.HeaderText = "Savings"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "withdrawal1"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "n2"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle57
        Me.DataGridViewTextBoxColumn10.HeaderText = "Withdrawal"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "balance_savings"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "n2"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewTextBoxColumn11.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Time_Dep"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "n2"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle59
        Me.DataGridViewTextBoxColumn12.HeaderText = "Time Dep"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "withdrawal2"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "n2"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn13.HeaderText = "Withdrawal"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "balance_time"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "n2"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn14.HeaderText = "Balance"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmClientVerificationDALRENO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 601)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmClientVerificationDALRENO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Verification 2"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.ResumeLayout(False)
        Me.TableLayoutPanelTabControl.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPageLoanCurrent.ResumeLayout(False)
        Me.TableLayoutPanelLoan.ResumeLayout(False)
        Me.TableLayoutPanelLoan.PerformLayout()
        CType(Me.DataGridViewLoans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoansDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPageSavingsTime.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.DataGridViewSavingsTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.ResumeLayout(False)
        Me.TableLayoutPanelAccounts.PerformLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewAccountsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageLoanHistory.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        CType(Me.DataGridViewLoanHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewLoanHistoryDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        Me.TableLayoutPanelPicture.ResumeLayout(False)
        Me.TableLayoutPanelPicture.PerformLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
