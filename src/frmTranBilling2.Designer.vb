Partial Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTranBilling2))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonPrintDoc = New System.Windows.Forms.Button()
        Me.ButtonPrintSetup = New System.Windows.Forms.Button()
        Me.ButtonStartingNumber = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.btnRefreshData = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTran = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxCancelled = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxDocType = New System.Windows.Forms.TextBox()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.TextBoxDocNum = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePickerDocDate = New System.Windows.Forms.DateTimePicker()
        Me.TextBoxDocNumID = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanelTrandet = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigator_TranDet = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.TextBoxSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanelParameter = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBoxPayrollOnly = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox()
        Me.ButtonCreateBillingList = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonSortCode = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSortName = New System.Windows.Forms.RadioButton()
        Me.ComboBoxModePayment = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAllMode = New System.Windows.Forms.CheckBox()
        Me.ComboBoxGroup_Area = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAllGroup = New System.Windows.Forms.CheckBox()
        Me.TextBoxDirectoryPath = New System.Windows.Forms.TextBox()
        Me.ButtonBrowsePath = New System.Windows.Forms.Button()
        Me.dgvTranDet = New System.Windows.Forms.DataGridView()
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.employee_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_bill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.difference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet_billing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxExplanation = New System.Windows.Forms.TextBox()
        Me.btnAddExp = New System.Windows.Forms.Button()
        Me.BindingNavigator_Tran = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonTranDelete = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanelBillDetail = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigatorBillingDetail = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButtonLoan2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAccount = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDeleteDetail = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewBillDetails = New System.Windows.Forms.DataGridView()
        Me.doc_num_ar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.client_code2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.arrears = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.current_billing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.billing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payment1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet_billing2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet_billingdetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxTotalBillingPerClient = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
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
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelTran.SuspendLayout()
        Me.TableLayoutPanelTrandet.SuspendLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_TranDet.SuspendLayout()
        Me.TableLayoutPanelParameter.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_Tran.SuspendLayout()
        Me.TableLayoutPanelBillDetail.SuspendLayout()
        CType(Me.BindingNavigatorBillingDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBillingDetail.SuspendLayout()
        CType(Me.DataGridViewBillDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTran, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTrandet, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator_Tran, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelBillDetail, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 612)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 11
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintDoc, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintSetup, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStartingNumber, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnRefreshData, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 6, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 583)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(984, 29)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ButtonPrintDoc
        '
        Me.ButtonPrintDoc.Location = New System.Drawing.Point(350, 3)
        Me.ButtonPrintDoc.Name = "ButtonPrintDoc"
        Me.ButtonPrintDoc.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintDoc.TabIndex = 29
        Me.ButtonPrintDoc.TabStop = False
        Me.ButtonPrintDoc.Text = "Print-F8"
        Me.ButtonPrintDoc.UseVisualStyleBackColor = True
        '
        'ButtonPrintSetup
        '
        Me.ButtonPrintSetup.Location = New System.Drawing.Point(431, 3)
        Me.ButtonPrintSetup.Name = "ButtonPrintSetup"
        Me.ButtonPrintSetup.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintSetup.TabIndex = 31
        Me.ButtonPrintSetup.TabStop = False
        Me.ButtonPrintSetup.Text = "Print Setup"
        Me.ButtonPrintSetup.UseVisualStyleBackColor = True
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.BackColor = System.Drawing.Color.White
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(512, 3)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(105, 23)
        Me.ButtonStartingNumber.TabIndex = 27
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "Add New"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(886, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(805, 3)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSearch.TabIndex = 30
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search "
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'btnRefreshData
        '
        Me.btnRefreshData.Location = New System.Drawing.Point(643, 3)
        Me.btnRefreshData.Name = "btnRefreshData"
        Me.btnRefreshData.Size = New System.Drawing.Size(75, 23)
        Me.btnRefreshData.TabIndex = 1
        Me.btnRefreshData.TabStop = False
        Me.btnRefreshData.Text = "Refresh"
        Me.btnRefreshData.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(724, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(984, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Billing List - Import"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTran
        '
        Me.TableLayoutPanelTran.AutoSize = True
        Me.TableLayoutPanelTran.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTran.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelTran.ColumnCount = 6
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxCancelled, 2, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxPosted, 2, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocType, 4, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxUser, 1, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNum, 5, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label4, 4, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.DateTimePickerDocDate, 5, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNumID, 1, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.lblStatus, 3, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.ProgressBar1, 3, 1)
        Me.TableLayoutPanelTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTran.Location = New System.Drawing.Point(6, 25)
        Me.TableLayoutPanelTran.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelTran.Name = "TableLayoutPanelTran"
        Me.TableLayoutPanelTran.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.TableLayoutPanelTran.RowCount = 2
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.Size = New System.Drawing.Size(972, 67)
        Me.TableLayoutPanelTran.TabIndex = 2
        '
        'CheckBoxCancelled
        '
        Me.CheckBoxCancelled.AutoCheck = False
        Me.CheckBoxCancelled.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCancelled.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(194, 35)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(78, 25)
        Me.CheckBoxCancelled.TabIndex = 14
        Me.CheckBoxCancelled.TabStop = False
        Me.CheckBoxCancelled.Text = "Cancelled"
        Me.CheckBoxCancelled.UseVisualStyleBackColor = False
        Me.CheckBoxCancelled.Visible = False
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxPosted.Location = New System.Drawing.Point(194, 3)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CheckBoxPosted.Size = New System.Drawing.Size(78, 23)
        Me.CheckBoxPosted.TabIndex = 15
        Me.CheckBoxPosted.TabStop = False
        Me.CheckBoxPosted.Text = "Posted"
        Me.CheckBoxPosted.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Created by"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDocType
        '
        Me.TextBoxDocType.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxDocType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocType.Location = New System.Drawing.Point(751, 9)
        Me.TextBoxDocType.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextBoxDocType.Name = "TextBoxDocType"
        Me.TextBoxDocType.ReadOnly = True
        Me.TextBoxDocType.Size = New System.Drawing.Size(60, 13)
        Me.TextBoxDocType.TabIndex = 17
        Me.TextBoxDocType.TabStop = False
        Me.TextBoxDocType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxUser
        '
        Me.TextBoxUser.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxUser.Location = New System.Drawing.Point(69, 6)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.ReadOnly = True
        Me.TextBoxUser.Size = New System.Drawing.Size(121, 13)
        Me.TextBoxUser.TabIndex = 16
        Me.TextBoxUser.TabStop = False
        '
        'TextBoxDocNum
        '
        Me.TextBoxDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocNum.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocNum.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxDocNum.Location = New System.Drawing.Point(818, 6)
        Me.TextBoxDocNum.Name = "TextBoxDocNum"
        Me.TextBoxDocNum.ReadOnly = True
        Me.TextBoxDocNum.Size = New System.Drawing.Size(150, 25)
        Me.TextBoxDocNum.TabIndex = 3
        Me.TextBoxDocNum.TabStop = False
        Me.TextBoxDocNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(751, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 29)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Billing Date"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(818, 38)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(150, 23)
        Me.DateTimePickerDocDate.TabIndex = 24
        Me.DateTimePickerDocDate.TabStop = False
        '
        'TextBoxDocNumID
        '
        Me.TextBoxDocNumID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxDocNumID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocNumID.ForeColor = System.Drawing.Color.Transparent
        Me.TextBoxDocNumID.Location = New System.Drawing.Point(69, 38)
        Me.TextBoxDocNumID.Name = "TextBoxDocNumID"
        Me.TextBoxDocNumID.ReadOnly = True
        Me.TextBoxDocNumID.Size = New System.Drawing.Size(64, 13)
        Me.TextBoxDocNumID.TabIndex = 25
        Me.TextBoxDocNumID.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(276, 7)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblStatus.TabIndex = 26
        Me.lblStatus.Text = "Ready"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(281, 43)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(8, 8, 3, 3)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(260, 5)
        Me.ProgressBar1.TabIndex = 27
        '
        'TableLayoutPanelTrandet
        '
        Me.TableLayoutPanelTrandet.AutoSize = True
        Me.TableLayoutPanelTrandet.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTrandet.ColumnCount = 1
        Me.TableLayoutPanelTrandet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.Controls.Add(Me.BindingNavigator_TranDet, 0, 1)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.TableLayoutPanelParameter, 0, 0)
        Me.TableLayoutPanelTrandet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTrandet.Location = New System.Drawing.Point(0, 92)
        Me.TableLayoutPanelTrandet.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTrandet.Name = "TableLayoutPanelTrandet"
        Me.TableLayoutPanelTrandet.RowCount = 2
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelTrandet.Size = New System.Drawing.Size(984, 229)
        Me.TableLayoutPanelTrandet.TabIndex = 3
        '
        'BindingNavigator_TranDet
        '
        Me.BindingNavigator_TranDet.AddNewItem = Nothing
        Me.BindingNavigator_TranDet.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_TranDet.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator_TranDet.DeleteItem = Nothing
        Me.BindingNavigator_TranDet.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator_TranDet.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_TranDet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.TextBoxSearch, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.ToolStripSeparator7})
        Me.BindingNavigator_TranDet.Location = New System.Drawing.Point(6, 200)
        Me.BindingNavigator_TranDet.Margin = New System.Windows.Forms.Padding(6, 4, 6, 4)
        Me.BindingNavigator_TranDet.MoveFirstItem = Nothing
        Me.BindingNavigator_TranDet.MoveLastItem = Nothing
        Me.BindingNavigator_TranDet.MoveNextItem = Nothing
        Me.BindingNavigator_TranDet.MovePreviousItem = Nothing
        Me.BindingNavigator_TranDet.Name = "BindingNavigator_TranDet"
        Me.BindingNavigator_TranDet.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator_TranDet.Size = New System.Drawing.Size(359, 25)
        Me.BindingNavigator_TranDet.TabIndex = 1
        Me.BindingNavigator_TranDet.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Margin = New System.Windows.Forms.Padding(4, 1, 0, 2)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel3.Text = "Search"
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.AcceptsTab = True
        Me.TextBoxSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(200, 25)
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
        Me.BindingNavigatorPositionItem.BackColor = System.Drawing.Color.White
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.ReadOnly = True
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'TableLayoutPanelParameter
        '
        Me.TableLayoutPanelParameter.AutoSize = True
        Me.TableLayoutPanelParameter.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelParameter.ColumnCount = 2
        Me.TableLayoutPanelParameter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.23606!))
        Me.TableLayoutPanelParameter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.76394!))
        Me.TableLayoutPanelParameter.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanelParameter.Controls.Add(Me.dgvTranDet, 0, 0)
        Me.TableLayoutPanelParameter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelParameter.Location = New System.Drawing.Point(6, 3)
        Me.TableLayoutPanelParameter.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.TableLayoutPanelParameter.Name = "TableLayoutPanelParameter"
        Me.TableLayoutPanelParameter.RowCount = 1
        Me.TableLayoutPanelParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.TableLayoutPanelParameter.Size = New System.Drawing.Size(972, 190)
        Me.TableLayoutPanelParameter.TabIndex = 4
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label3, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.CheckBoxPayrollOnly, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxTotalDebit, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonCreateBillingList, 2, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ComboBoxModePayment, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.CheckBoxAllMode, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.ComboBoxGroup_Area, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.CheckBoxAllGroup, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxDirectoryPath, 2, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonBrowsePath, 2, 4)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(569, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 8
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(399, 182)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Total Billing"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBoxPayrollOnly
        '
        Me.CheckBoxPayrollOnly.AutoSize = True
        Me.CheckBoxPayrollOnly.Location = New System.Drawing.Point(23, 16)
        Me.CheckBoxPayrollOnly.Name = "CheckBoxPayrollOnly"
        Me.CheckBoxPayrollOnly.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxPayrollOnly.TabIndex = 32
        Me.CheckBoxPayrollOnly.TabStop = False
        Me.CheckBoxPayrollOnly.Text = "Payroll Only"
        Me.CheckBoxPayrollOnly.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Parameters:"
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(23, 156)
        Me.TextBoxTotalDebit.Name = "TextBoxTotalDebit"
        Me.TextBoxTotalDebit.ReadOnly = True
        Me.TextBoxTotalDebit.Size = New System.Drawing.Size(109, 22)
        Me.TextBoxTotalDebit.TabIndex = 1
        Me.TextBoxTotalDebit.TabStop = False
        Me.TextBoxTotalDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonCreateBillingList
        '
        Me.ButtonCreateBillingList.BackColor = System.Drawing.Color.White
        Me.ButtonCreateBillingList.Location = New System.Drawing.Point(232, 156)
        Me.ButtonCreateBillingList.Name = "ButtonCreateBillingList"
        Me.ButtonCreateBillingList.Size = New System.Drawing.Size(105, 23)
        Me.ButtonCreateBillingList.TabIndex = 4
        Me.ButtonCreateBillingList.TabStop = False
        Me.ButtonCreateBillingList.Text = "Import Billing"
        Me.ButtonCreateBillingList.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel4.SetColumnSpan(Me.TableLayoutPanel5, 2)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.RadioButtonSortCode, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.RadioButtonSortName, 1, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(232, 16)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(162, 23)
        Me.TableLayoutPanel5.TabIndex = 34
        '
        'RadioButtonSortCode
        '
        Me.RadioButtonSortCode.AutoSize = True
        Me.RadioButtonSortCode.Checked = True
        Me.RadioButtonSortCode.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonSortCode.Name = "RadioButtonSortCode"
        Me.RadioButtonSortCode.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonSortCode.TabIndex = 0
        Me.RadioButtonSortCode.TabStop = True
        Me.RadioButtonSortCode.Text = "Sort Code"
        Me.RadioButtonSortCode.UseVisualStyleBackColor = True
        '
        'RadioButtonSortName
        '
        Me.RadioButtonSortName.AutoSize = True
        Me.RadioButtonSortName.Location = New System.Drawing.Point(84, 3)
        Me.RadioButtonSortName.Name = "RadioButtonSortName"
        Me.RadioButtonSortName.Size = New System.Drawing.Size(75, 17)
        Me.RadioButtonSortName.TabIndex = 1
        Me.RadioButtonSortName.Text = "Sort Name"
        Me.RadioButtonSortName.UseVisualStyleBackColor = True
        '
        'ComboBoxModePayment
        '
        Me.ComboBoxModePayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxModePayment.FormattingEnabled = True
        Me.ComboBoxModePayment.Location = New System.Drawing.Point(23, 45)
        Me.ComboBoxModePayment.Name = "ComboBoxModePayment"
        Me.ComboBoxModePayment.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxModePayment.TabIndex = 35
        Me.ComboBoxModePayment.TabStop = False
        '
        'CheckBoxAllMode
        '
        Me.CheckBoxAllMode.AutoSize = True
        Me.CheckBoxAllMode.Location = New System.Drawing.Point(232, 45)
        Me.CheckBoxAllMode.Name = "CheckBoxAllMode"
        Me.CheckBoxAllMode.Size = New System.Drawing.Size(67, 17)
        Me.CheckBoxAllMode.TabIndex = 36
        Me.CheckBoxAllMode.TabStop = False
        Me.CheckBoxAllMode.Text = "All Mode"
        Me.CheckBoxAllMode.UseVisualStyleBackColor = True
        '
        'ComboBoxGroup_Area
        '
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(23, 72)
        Me.ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        Me.ComboBoxGroup_Area.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxGroup_Area.TabIndex = 37
        Me.ComboBoxGroup_Area.TabStop = False
        '
        'CheckBoxAllGroup
        '
        Me.CheckBoxAllGroup.AutoSize = True
        Me.CheckBoxAllGroup.Location = New System.Drawing.Point(232, 72)
        Me.CheckBoxAllGroup.Name = "CheckBoxAllGroup"
        Me.CheckBoxAllGroup.Size = New System.Drawing.Size(69, 17)
        Me.CheckBoxAllGroup.TabIndex = 38
        Me.CheckBoxAllGroup.TabStop = False
        Me.CheckBoxAllGroup.Text = "All Group"
        Me.CheckBoxAllGroup.UseVisualStyleBackColor = True
        '
        'TextBoxDirectoryPath
        '
        Me.TextBoxDirectoryPath.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDirectoryPath.Location = New System.Drawing.Point(232, 128)
        Me.TextBoxDirectoryPath.Name = "TextBoxDirectoryPath"
        Me.TextBoxDirectoryPath.Size = New System.Drawing.Size(144, 22)
        Me.TextBoxDirectoryPath.TabIndex = 39
        Me.TextBoxDirectoryPath.TabStop = False
        '
        'ButtonBrowsePath
        '
        Me.ButtonBrowsePath.Location = New System.Drawing.Point(232, 99)
        Me.ButtonBrowsePath.Name = "ButtonBrowsePath"
        Me.ButtonBrowsePath.Size = New System.Drawing.Size(105, 23)
        Me.ButtonBrowsePath.TabIndex = 40
        Me.ButtonBrowsePath.TabStop = False
        Me.ButtonBrowsePath.Text = "Browse"
        Me.ButtonBrowsePath.UseVisualStyleBackColor = True
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTranDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.client_code, Me.employee_id, Me.account_name, Me.total_bill, Me.payment, Me.difference, Me.idclient, Me.idtrandet_billing, Me.idtran1})
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyle31
        Me.dgvTranDet.Location = New System.Drawing.Point(1, 1)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.ReadOnly = True
        Me.dgvTranDet.RowHeadersWidth = 22
        Me.dgvTranDet.Size = New System.Drawing.Size(447, 169)
        Me.dgvTranDet.TabIndex = 0
        '
        'client_code
        '
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        Me.client_code.Width = 80
        '
        'employee_id
        '
        Me.employee_id.DataPropertyName = "employee_id"
        Me.employee_id.HeaderText = "Emp ID"
        Me.employee_id.Name = "employee_id"
        Me.employee_id.ReadOnly = True
        '
        'account_name
        '
        Me.account_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        '
        'total_bill
        '
        Me.total_bill.DataPropertyName = "total_bill"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "n2"
        Me.total_bill.DefaultCellStyle = DataGridViewCellStyle32
        Me.total_bill.HeaderText = "Amount"
        Me.total_bill.Name = "total_bill"
        Me.total_bill.ReadOnly = True
        '
        'payment
        '
        Me.payment.DataPropertyName = "payment"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "n2"
        Me.payment.DefaultCellStyle = DataGridViewCellStyle33
        Me.payment.HeaderText = "Payment"
        Me.payment.Name = "payment"
        Me.payment.ReadOnly = True
        Me.payment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.payment.Visible = False
        '
        'difference
        '
        Me.difference.DataPropertyName = "difference"
        Me.difference.HeaderText = "Difference"
        Me.difference.Name = "difference"
        Me.difference.ReadOnly = True
        Me.difference.Visible = False
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        '
        'idtrandet_billing
        '
        Me.idtrandet_billing.DataPropertyName = "idtrandet_billing"
        Me.idtrandet_billing.HeaderText = "idtrandet_billing"
        Me.idtrandet_billing.Name = "idtrandet_billing"
        Me.idtrandet_billing.ReadOnly = True
        Me.idtrandet_billing.Visible = False
        '
        'idtran1
        '
        Me.idtran1.DataPropertyName = "idtran"
        Me.idtran1.HeaderText = "idtran"
        Me.idtran1.Name = "idtran1"
        Me.idtran1.ReadOnly = True
        Me.idtran1.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxExplanation, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnAddExp, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 518)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(984, 40)
        Me.TableLayoutPanel6.TabIndex = 7
        '
        'TextBoxExplanation
        '
        Me.TextBoxExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxExplanation.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxExplanation.MaxLength = 300
        Me.TextBoxExplanation.Multiline = True
        Me.TextBoxExplanation.Name = "TextBoxExplanation"
        Me.TextBoxExplanation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxExplanation.Size = New System.Drawing.Size(897, 34)
        Me.TextBoxExplanation.TabIndex = 6
        Me.TextBoxExplanation.TabStop = False
        '
        'btnAddExp
        '
        Me.btnAddExp.Location = New System.Drawing.Point(906, 3)
        Me.btnAddExp.Name = "btnAddExp"
        Me.btnAddExp.Size = New System.Drawing.Size(75, 23)
        Me.btnAddExp.TabIndex = 2
        Me.btnAddExp.TabStop = False
        Me.btnAddExp.Text = "Explanation"
        Me.btnAddExp.UseVisualStyleBackColor = True
        '
        'BindingNavigator_Tran
        '
        Me.BindingNavigator_Tran.AddNewItem = Nothing
        Me.BindingNavigator_Tran.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_Tran.CountItem = Me.BindingNavigatorCountItem2
        Me.BindingNavigator_Tran.DeleteItem = Nothing
        Me.BindingNavigator_Tran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator_Tran.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_Tran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.ToolStripLabel4, Me.ToolStripSeparator5, Me.ToolStripButtonTranDelete})
        Me.BindingNavigator_Tran.Location = New System.Drawing.Point(0, 558)
        Me.BindingNavigator_Tran.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigator_Tran.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigator_Tran.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigator_Tran.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigator_Tran.Name = "BindingNavigator_Tran"
        Me.BindingNavigator_Tran.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.BindingNavigator_Tran.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigator_Tran.Size = New System.Drawing.Size(984, 25)
        Me.BindingNavigator_Tran.TabIndex = 2
        Me.BindingNavigator_Tran.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem2
        '
        Me.BindingNavigatorCountItem2.Name = "BindingNavigatorCountItem2"
        Me.BindingNavigatorCountItem2.Size = New System.Drawing.Size(35, 20)
        Me.BindingNavigatorCountItem2.Text = "of {0}"
        Me.BindingNavigatorCountItem2.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem2
        '
        Me.BindingNavigatorMoveFirstItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem2.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem2.Name = "BindingNavigatorMoveFirstItem2"
        Me.BindingNavigatorMoveFirstItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem2.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveFirstItem2.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem2
        '
        Me.BindingNavigatorMovePreviousItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem2.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem2.Name = "BindingNavigatorMovePreviousItem2"
        Me.BindingNavigatorMovePreviousItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem2.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMovePreviousItem2.Text = "Move previous"
        '
        'BindingNavigatorSeparator6
        '
        Me.BindingNavigatorSeparator6.Name = "BindingNavigatorSeparator6"
        Me.BindingNavigatorSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'BindingNavigatorPositionItem2
        '
        Me.BindingNavigatorPositionItem2.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem2.AutoSize = False
        Me.BindingNavigatorPositionItem2.Name = "BindingNavigatorPositionItem2"
        Me.BindingNavigatorPositionItem2.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem2.Text = "0"
        Me.BindingNavigatorPositionItem2.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator7
        '
        Me.BindingNavigatorSeparator7.Name = "BindingNavigatorSeparator7"
        Me.BindingNavigatorSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'BindingNavigatorMoveNextItem2
        '
        Me.BindingNavigatorMoveNextItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem2.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem2.Name = "BindingNavigatorMoveNextItem2"
        Me.BindingNavigatorMoveNextItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem2.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveNextItem2.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem2
        '
        Me.BindingNavigatorMoveLastItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem2.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem2.Name = "BindingNavigatorMoveLastItem2"
        Me.BindingNavigatorMoveLastItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem2.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveLastItem2.Text = "Move last"
        '
        'BindingNavigatorSeparator8
        '
        Me.BindingNavigatorSeparator8.Name = "BindingNavigatorSeparator8"
        Me.BindingNavigatorSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(66, 20)
        Me.ToolStripLabel4.Text = "Document"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonTranDelete
        '
        Me.ToolStripButtonTranDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTranDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTranDelete.Image = CType(resources.GetObject("ToolStripButtonTranDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonTranDelete.Name = "ToolStripButtonTranDelete"
        Me.ToolStripButtonTranDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTranDelete.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButtonTranDelete.Text = "Delete"
        Me.ToolStripButtonTranDelete.ToolTipText = "Delete this document"
        '
        'TableLayoutPanelBillDetail
        '
        Me.TableLayoutPanelBillDetail.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelBillDetail.ColumnCount = 1
        Me.TableLayoutPanelBillDetail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBillDetail.Controls.Add(Me.BindingNavigatorBillingDetail, 0, 2)
        Me.TableLayoutPanelBillDetail.Controls.Add(Me.DataGridViewBillDetails, 0, 0)
        Me.TableLayoutPanelBillDetail.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanelBillDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBillDetail.Location = New System.Drawing.Point(0, 321)
        Me.TableLayoutPanelBillDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelBillDetail.Name = "TableLayoutPanelBillDetail"
        Me.TableLayoutPanelBillDetail.RowCount = 3
        Me.TableLayoutPanelBillDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBillDetail.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBillDetail.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBillDetail.Size = New System.Drawing.Size(984, 197)
        Me.TableLayoutPanelBillDetail.TabIndex = 8
        '
        'BindingNavigatorBillingDetail
        '
        Me.BindingNavigatorBillingDetail.AddNewItem = Nothing
        Me.BindingNavigatorBillingDetail.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBillingDetail.CountItem = Me.ToolStripLabel1
        Me.BindingNavigatorBillingDetail.DeleteItem = Nothing
        Me.BindingNavigatorBillingDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorBillingDetail.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBillingDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonLoan2, Me.ToolStripSeparator1, Me.ToolStripButtonAccount, Me.ToolStripSeparator6, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.ToolStripButtonDeleteDetail})
        Me.BindingNavigatorBillingDetail.Location = New System.Drawing.Point(6, 172)
        Me.BindingNavigatorBillingDetail.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigatorBillingDetail.MoveFirstItem = Nothing
        Me.BindingNavigatorBillingDetail.MoveLastItem = Nothing
        Me.BindingNavigatorBillingDetail.MoveNextItem = Nothing
        Me.BindingNavigatorBillingDetail.MovePreviousItem = Nothing
        Me.BindingNavigatorBillingDetail.Name = "BindingNavigatorBillingDetail"
        Me.BindingNavigatorBillingDetail.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigatorBillingDetail.PositionItem = Me.ToolStripTextBox1
        Me.BindingNavigatorBillingDetail.Size = New System.Drawing.Size(972, 25)
        Me.BindingNavigatorBillingDetail.TabIndex = 3
        Me.BindingNavigatorBillingDetail.Text = "BindingNavigatorBillDetail"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel1.Text = "of {0}"
        Me.ToolStripLabel1.ToolTipText = "Total number of items"
        '
        'ToolStripButtonLoan2
        '
        Me.ToolStripButtonLoan2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonLoan2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonLoan2.Image = CType(resources.GetObject("ToolStripButtonLoan2.Image"), System.Drawing.Image)
        Me.ToolStripButtonLoan2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLoan2.Name = "ToolStripButtonLoan2"
        Me.ToolStripButtonLoan2.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonLoan2.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripButtonLoan2.Text = "Loan-F10"
        Me.ToolStripButtonLoan2.ToolTipText = "Select a Loan Released"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAccount
        '
        Me.ToolStripButtonAccount.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAccount.Image = CType(resources.GetObject("ToolStripButtonAccount.Image"), System.Drawing.Image)
        Me.ToolStripButtonAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAccount.Name = "ToolStripButtonAccount"
        Me.ToolStripButtonAccount.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonAccount.Size = New System.Drawing.Size(89, 22)
        Me.ToolStripButtonAccount.Text = "Account-F11"
        Me.ToolStripButtonAccount.ToolTipText = "Select an account (Share, Saving...)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.AccessibleName = "Position"
        Me.ToolStripTextBox1.AutoSize = False
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(50, 23)
        Me.ToolStripTextBox1.Text = "0"
        Me.ToolStripTextBox1.ToolTipText = "Current position"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonDeleteDetail
        '
        Me.ToolStripButtonDeleteDetail.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDeleteDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDeleteDetail.Image = CType(resources.GetObject("ToolStripButtonDeleteDetail.Image"), System.Drawing.Image)
        Me.ToolStripButtonDeleteDetail.Name = "ToolStripButtonDeleteDetail"
        Me.ToolStripButtonDeleteDetail.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDeleteDetail.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDeleteDetail.Text = "Delete"
        Me.ToolStripButtonDeleteDetail.ToolTipText = "Delete an item"
        '
        'DataGridViewBillDetails
        '
        Me.DataGridViewBillDetails.AllowUserToAddRows = False
        Me.DataGridViewBillDetails.AllowUserToDeleteRows = False
        Me.DataGridViewBillDetails.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewBillDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBillDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_ar, Me.doc_num_loan, Me.client_code2, Me.account_name2, Me.gl4_code, Me.gl4_name, Me.arrears, Me.current_billing, Me.billing, Me.payment1, Me.idtrandet_billing2, Me.idtrandet_billingdetail, Me.idaccount_register, Me.idloan, Me.idtran2, Me.idgl4, Me.idclient2})
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBillDetails.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewBillDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBillDetails.Location = New System.Drawing.Point(6, 0)
        Me.DataGridViewBillDetails.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.DataGridViewBillDetails.Name = "DataGridViewBillDetails"
        Me.DataGridViewBillDetails.RowHeadersWidth = 22
        Me.DataGridViewBillDetails.Size = New System.Drawing.Size(972, 144)
        Me.DataGridViewBillDetails.TabIndex = 1
        '
        'doc_num_ar
        '
        Me.doc_num_ar.DataPropertyName = "doc_num_ar"
        Me.doc_num_ar.HeaderText = "Acct Ref"
        Me.doc_num_ar.Name = "doc_num_ar"
        Me.doc_num_ar.ReadOnly = True
        Me.doc_num_ar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_ar.Width = 80
        '
        'doc_num_loan
        '
        Me.doc_num_loan.DataPropertyName = "doc_num_loan"
        Me.doc_num_loan.HeaderText = "Loan Ref"
        Me.doc_num_loan.Name = "doc_num_loan"
        Me.doc_num_loan.ReadOnly = True
        Me.doc_num_loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_loan.Width = 80
        '
        'client_code2
        '
        Me.client_code2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.client_code2.DataPropertyName = "client_code"
        Me.client_code2.HeaderText = "Code"
        Me.client_code2.Name = "client_code2"
        Me.client_code2.ReadOnly = True
        Me.client_code2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.client_code2.Visible = False
        '
        'account_name2
        '
        Me.account_name2.DataPropertyName = "account_name"
        Me.account_name2.HeaderText = "Name"
        Me.account_name2.Name = "account_name2"
        Me.account_name2.ReadOnly = True
        Me.account_name2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account_name2.Visible = False
        Me.account_name2.Width = 150
        '
        'gl4_code
        '
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl4_code.Width = 80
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
        'arrears
        '
        Me.arrears.DataPropertyName = "arrears"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "n2"
        Me.arrears.DefaultCellStyle = DataGridViewCellStyle40
        Me.arrears.HeaderText = "Arrears"
        Me.arrears.Name = "arrears"
        Me.arrears.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.arrears.Width = 80
        '
        'current_billing
        '
        Me.current_billing.DataPropertyName = "current_billing"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "n2"
        Me.current_billing.DefaultCellStyle = DataGridViewCellStyle41
        Me.current_billing.HeaderText = "Current Bill"
        Me.current_billing.Name = "current_billing"
        Me.current_billing.ReadOnly = True
        Me.current_billing.Width = 90
        '
        'billing
        '
        Me.billing.DataPropertyName = "billing"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "n2"
        Me.billing.DefaultCellStyle = DataGridViewCellStyle42
        Me.billing.HeaderText = "Billing"
        Me.billing.Name = "billing"
        Me.billing.ReadOnly = True
        Me.billing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.billing.Width = 80
        '
        'payment1
        '
        Me.payment1.DataPropertyName = "payment"
        Me.payment1.HeaderText = "payment"
        Me.payment1.Name = "payment1"
        Me.payment1.Visible = False
        Me.payment1.Width = 80
        '
        'idtrandet_billing2
        '
        Me.idtrandet_billing2.DataPropertyName = "idtrandet_billing"
        Me.idtrandet_billing2.HeaderText = "idtrandet_billing"
        Me.idtrandet_billing2.Name = "idtrandet_billing2"
        Me.idtrandet_billing2.Visible = False
        '
        'idtrandet_billingdetail
        '
        Me.idtrandet_billingdetail.DataPropertyName = "idtrandet_billingdetail"
        Me.idtrandet_billingdetail.HeaderText = "idtrandet_billingdetail"
        Me.idtrandet_billingdetail.Name = "idtrandet_billingdetail"
        Me.idtrandet_billingdetail.Visible = False
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.Visible = False
        '
        'idloan
        '
        Me.idloan.DataPropertyName = "idloan"
        Me.idloan.HeaderText = "idloan"
        Me.idloan.Name = "idloan"
        Me.idloan.Visible = False
        '
        'idtran2
        '
        Me.idtran2.DataPropertyName = "idtran"
        Me.idtran2.HeaderText = "idtran"
        Me.idtran2.Name = "idtran2"
        Me.idtran2.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.Visible = False
        '
        'idclient2
        '
        Me.idclient2.DataPropertyName = "idclient"
        Me.idclient2.HeaderText = "idclient"
        Me.idclient2.Name = "idclient2"
        Me.idclient2.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxTotalBillingPerClient, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 144)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(972, 28)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TextBoxTotalBillingPerClient
        '
        Me.TextBoxTotalBillingPerClient.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalBillingPerClient.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalBillingPerClient.Location = New System.Drawing.Point(849, 3)
        Me.TextBoxTotalBillingPerClient.Name = "TextBoxTotalBillingPerClient"
        Me.TextBoxTotalBillingPerClient.ReadOnly = True
        Me.TextBoxTotalBillingPerClient.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalBillingPerClient.TabIndex = 0
        Me.TextBoxTotalBillingPerClient.TabStop = False
        Me.TextBoxTotalBillingPerClient.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(734, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Total Billing Per Client"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "doc_num_ar"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Acct Ref"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "doc_num_loan"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Loan Ref"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "client_code"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "n2"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn3.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "account_name"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "n2"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn4.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "gl4_code"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "n2"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn5.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Visible = False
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
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "debit"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn8.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 75
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "check_in"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.ToolTipText = "Set the check amount"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "idtrandet"
        Me.DataGridViewTextBoxColumn10.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn11.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn12.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn13.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idcheck"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "n2"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn14.HeaderText = "idcheck"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "check_number"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "n2"
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn15.HeaderText = "Chk Number"
        Me.DataGridViewTextBoxColumn15.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "check_date"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "d"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn16.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Visible = False
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "check_amount"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn17.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn17.MaxInputLength = 14
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Visible = False
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "bankname"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "n2"
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn18.HeaderText = "Bank"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Visible = False
        Me.DataGridViewTextBoxColumn18.Width = 80
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "branch"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Branch"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Visible = False
        Me.DataGridViewTextBoxColumn19.Width = 80
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Payor"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "payee"
        Me.DataGridViewTextBoxColumn21.HeaderText = "Payee"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "check_type"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = False
        Me.DataGridViewTextBoxColumn22.Width = 50
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "deposited"
        Me.DataGridViewTextBoxColumn23.HeaderText = "deposited"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "date_cleared"
        Me.DataGridViewTextBoxColumn24.HeaderText = "date_cleared"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn25.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Visible = False
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "idcheck_in"
        Me.DataGridViewTextBoxColumn26.HeaderText = "idcheck_in"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "idbank"
        Me.DataGridViewTextBoxColumn27.HeaderText = "idbank"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Visible = False
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "idbank_branch"
        Me.DataGridViewTextBoxColumn28.HeaderText = "idbank_branch"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Visible = False
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn29.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Visible = False
        '
        'frmTranBilling2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 612)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTranBilling2"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Billing List - 2"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanelTran.ResumeLayout(False)
        Me.TableLayoutPanelTran.PerformLayout()
        Me.TableLayoutPanelTrandet.ResumeLayout(False)
        Me.TableLayoutPanelTrandet.PerformLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_TranDet.ResumeLayout(False)
        Me.BindingNavigator_TranDet.PerformLayout()
        Me.TableLayoutPanelParameter.ResumeLayout(False)
        Me.TableLayoutPanelParameter.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_Tran.ResumeLayout(False)
        Me.BindingNavigator_Tran.PerformLayout()
        Me.TableLayoutPanelBillDetail.ResumeLayout(False)
        Me.TableLayoutPanelBillDetail.PerformLayout()
        CType(Me.BindingNavigatorBillingDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBillingDetail.ResumeLayout(False)
        Me.BindingNavigatorBillingDetail.PerformLayout()
        CType(Me.DataGridViewBillDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
