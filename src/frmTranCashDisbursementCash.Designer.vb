Partial Class frmTranCashDisbursementCash
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTranCashDisbursementCash))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox()
        Me.ButtonStartingNumber = New System.Windows.Forms.Button()
        Me.ButtonPrintDocCustom = New System.Windows.Forms.Button()
        Me.ButtonPrintFund = New System.Windows.Forms.Button()
        Me.ButtonSetDate = New System.Windows.Forms.Button()
        Me.ButtonPost = New System.Windows.Forms.Button()
        Me.btnRefreshData = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTran = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.TextBoxDocNumID = New System.Windows.Forms.TextBox()
        Me.TextBoxDocNum = New System.Windows.Forms.TextBox()
        Me.TextBoxDocType = New System.Windows.Forms.TextBox()
        Me.DateTimePickerDocDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCancelled = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSummary = New System.Windows.Forms.CheckBox()
        Me.TextBoxLastUpdate = New System.Windows.Forms.TextBox()
        Me.TextBoxDateCreated = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTrandet = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvTranDet = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalCredit = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxDifference = New System.Windows.Forms.TextBox()
        Me.ComboBoxOtherCash = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BindingNavigator_TranDet = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonLoanRelease = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonLoan = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAccount = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonGL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonClient = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButtonTrandetDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRemoveRef = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonItemExplanation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddTranDet = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanelCheck = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvCheck = New System.Windows.Forms.DataGridView()
        Me.bankname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deposited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_deposited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_cleared = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idcheck_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idcheck_out = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idbank_our = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cleared = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator_Check = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonBankCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonPayee = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxTotalChecks = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButtonCheckDelete = New System.Windows.Forms.ToolStripButton()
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
        Me.ToolStripButtonF1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonHotKeys = New System.Windows.Forms.ToolStripButton()
        Me.PanelSeparationLine = New System.Windows.Forms.Panel()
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
        Me.doc_num_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num_ar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_in = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtrandet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idcheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelTran.SuspendLayout()
        Me.TableLayoutPanelTrandet.SuspendLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_TranDet.SuspendLayout()
        Me.TableLayoutPanelCheck.SuspendLayout()
        CType(Me.dgvCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_Check.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_Tran.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTran, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTrandet, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelCheck, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator_Tran, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelSeparationLine, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 617)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.30168!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.85475!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.72626!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.05587!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.51955!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.51955!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.50838!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 8, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 7, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 6, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxStartingNumber, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStartingNumber, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintDocCustom, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintFund, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSetDate, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPost, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnRefreshData, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAdd, 5, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 523)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(940, 94)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(792, 51)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(104, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearch.Location = New System.Drawing.Point(691, 51)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(95, 35)
        Me.ButtonSearch.TabIndex = 31
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.Location = New System.Drawing.Point(572, 51)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(113, 35)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBoxStartingNumber, 2)
        Me.TextBoxStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxStartingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(272, 52)
        Me.TextBoxStartingNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.ReadOnly = True
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(174, 22)
        Me.TextBoxStartingNumber.TabIndex = 28
        Me.TextBoxStartingNumber.TabStop = False
        Me.TextBoxStartingNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(149, 51)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(116, 35)
        Me.ButtonStartingNumber.TabIndex = 27
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "Starting Num - F2"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'ButtonPrintDocCustom
        '
        Me.ButtonPrintDocCustom.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPrintDocCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintDocCustom.Location = New System.Drawing.Point(23, 10)
        Me.ButtonPrintDocCustom.Name = "ButtonPrintDocCustom"
        Me.ButtonPrintDocCustom.Size = New System.Drawing.Size(120, 35)
        Me.ButtonPrintDocCustom.TabIndex = 2
        Me.ButtonPrintDocCustom.Text = "Print - F8"
        Me.ButtonPrintDocCustom.UseVisualStyleBackColor = True
        '
        'ButtonPrintFund
        '
        Me.ButtonPrintFund.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPrintFund.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintFund.Location = New System.Drawing.Point(149, 10)
        Me.ButtonPrintFund.Name = "ButtonPrintFund"
        Me.ButtonPrintFund.Size = New System.Drawing.Size(116, 35)
        Me.ButtonPrintFund.TabIndex = 34
        Me.ButtonPrintFund.TabStop = False
        Me.ButtonPrintFund.Text = "Print Fund"
        Me.ButtonPrintFund.UseVisualStyleBackColor = True
        '
        'ButtonSetDate
        '
        Me.ButtonSetDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetDate.Location = New System.Drawing.Point(23, 51)
        Me.ButtonSetDate.Name = "ButtonSetDate"
        Me.ButtonSetDate.Size = New System.Drawing.Size(120, 35)
        Me.ButtonSetDate.TabIndex = 36
        Me.ButtonSetDate.Text = "Set Date - F7"
        Me.ButtonSetDate.UseVisualStyleBackColor = True
        '
        'ButtonPost
        '
        Me.ButtonPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPost.ForeColor = System.Drawing.Color.Green
        Me.ButtonPost.Location = New System.Drawing.Point(572, 10)
        Me.ButtonPost.Name = "ButtonPost"
        Me.ButtonPost.Size = New System.Drawing.Size(113, 35)
        Me.ButtonPost.TabIndex = 1
        Me.ButtonPost.Text = "Post"
        Me.ButtonPost.UseVisualStyleBackColor = True
        '
        'btnRefreshData
        '
        Me.btnRefreshData.BackColor = System.Drawing.SystemColors.Control
        Me.btnRefreshData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefreshData.Location = New System.Drawing.Point(453, 10)
        Me.btnRefreshData.Name = "btnRefreshData"
        Me.btnRefreshData.Size = New System.Drawing.Size(113, 35)
        Me.btnRefreshData.TabIndex = 1
        Me.btnRefreshData.TabStop = False
        Me.btnRefreshData.Text = "Refresh"
        Me.btnRefreshData.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.Location = New System.Drawing.Point(453, 51)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(113, 35)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "Add New +"
        Me.btnAdd.UseVisualStyleBackColor = True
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
        Me.LabelTitle.Text = "Disbursement-Cash"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTran
        '
        Me.TableLayoutPanelTran.AutoSize = True
        Me.TableLayoutPanelTran.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelTran.ColumnCount = 9
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxUser, 1, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNumID, 1, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNum, 8, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocType, 7, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.DateTimePickerDocDate, 8, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label4, 7, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxPosted, 6, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxCancelled, 6, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxSummary, 5, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxLastUpdate, 3, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDateCreated, 3, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label6, 2, 1)
        Me.TableLayoutPanelTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTran.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanelTran.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTran.Name = "TableLayoutPanelTran"
        Me.TableLayoutPanelTran.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanelTran.RowCount = 2
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.Size = New System.Drawing.Size(940, 64)
        Me.TableLayoutPanelTran.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(5, 9)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Created by"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxUser
        '
        Me.TextBoxUser.BackColor = System.Drawing.Color.White
        Me.TextBoxUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxUser.ForeColor = System.Drawing.Color.Black
        Me.TextBoxUser.Location = New System.Drawing.Point(63, 9)
        Me.TextBoxUser.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.ReadOnly = True
        Me.TextBoxUser.Size = New System.Drawing.Size(280, 13)
        Me.TextBoxUser.TabIndex = 16
        Me.TextBoxUser.TabStop = False
        Me.TextBoxUser.Text = "Name"
        '
        'TextBoxDocNumID
        '
        Me.TextBoxDocNumID.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNumID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocNumID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocNumID.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxDocNumID.Location = New System.Drawing.Point(63, 33)
        Me.TextBoxDocNumID.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxDocNumID.Name = "TextBoxDocNumID"
        Me.TextBoxDocNumID.ReadOnly = True
        Me.TextBoxDocNumID.Size = New System.Drawing.Size(280, 13)
        Me.TextBoxDocNumID.TabIndex = 25
        Me.TextBoxDocNumID.TabStop = False
        '
        'TextBoxDocNum
        '
        Me.TextBoxDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDocNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocNum.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDocNum.Location = New System.Drawing.Point(783, 7)
        Me.TextBoxDocNum.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxDocNum.Name = "TextBoxDocNum"
        Me.TextBoxDocNum.ReadOnly = True
        Me.TextBoxDocNum.Size = New System.Drawing.Size(149, 24)
        Me.TextBoxDocNum.TabIndex = 3
        Me.TextBoxDocNum.TabStop = False
        Me.TextBoxDocNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxDocType
        '
        Me.TextBoxDocType.BackColor = System.Drawing.Color.White
        Me.TextBoxDocType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocType.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDocType.Location = New System.Drawing.Point(741, 7)
        Me.TextBoxDocType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxDocType.Name = "TextBoxDocType"
        Me.TextBoxDocType.ReadOnly = True
        Me.TextBoxDocType.Size = New System.Drawing.Size(40, 13)
        Me.TextBoxDocType.TabIndex = 17
        Me.TextBoxDocType.TabStop = False
        Me.TextBoxDocType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDocDate.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.DateTimePickerDocDate.Enabled = False
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(783, 35)
        Me.DateTimePickerDocDate.Margin = New System.Windows.Forms.Padding(2)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(150, 22)
        Me.DateTimePickerDocDate.TabIndex = 24
        Me.DateTimePickerDocDate.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(741, 33)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 26)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "F11"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.AutoSize = True
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxPosted.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPosted.Location = New System.Drawing.Point(650, 5)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Size = New System.Drawing.Size(77, 17)
        Me.CheckBoxPosted.TabIndex = 15
        Me.CheckBoxPosted.TabStop = False
        Me.CheckBoxPosted.Text = "Posted (F5)"
        Me.CheckBoxPosted.UseVisualStyleBackColor = False
        '
        'CheckBoxCancelled
        '
        Me.CheckBoxCancelled.AutoCheck = False
        Me.CheckBoxCancelled.AutoSize = True
        Me.CheckBoxCancelled.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCancelled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCancelled.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(650, 33)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxCancelled.TabIndex = 14
        Me.CheckBoxCancelled.TabStop = False
        Me.CheckBoxCancelled.Text = "Cancelled (F6)"
        Me.CheckBoxCancelled.UseVisualStyleBackColor = False
        '
        'CheckBoxSummary
        '
        Me.CheckBoxSummary.AutoCheck = False
        Me.CheckBoxSummary.AutoSize = True
        Me.CheckBoxSummary.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSummary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSummary.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSummary.Location = New System.Drawing.Point(570, 5)
        Me.CheckBoxSummary.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxSummary.Name = "CheckBoxSummary"
        Me.CheckBoxSummary.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxSummary.TabIndex = 29
        Me.CheckBoxSummary.Text = "Summarized"
        Me.CheckBoxSummary.UseVisualStyleBackColor = False
        '
        'TextBoxLastUpdate
        '
        Me.TextBoxLastUpdate.BackColor = System.Drawing.Color.White
        Me.TextBoxLastUpdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxLastUpdate.ForeColor = System.Drawing.Color.Black
        Me.TextBoxLastUpdate.Location = New System.Drawing.Point(420, 33)
        Me.TextBoxLastUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLastUpdate.Name = "TextBoxLastUpdate"
        Me.TextBoxLastUpdate.ReadOnly = True
        Me.TextBoxLastUpdate.Size = New System.Drawing.Size(130, 13)
        Me.TextBoxLastUpdate.TabIndex = 32
        Me.TextBoxLastUpdate.TabStop = False
        '
        'TextBoxDateCreated
        '
        Me.TextBoxDateCreated.BackColor = System.Drawing.Color.White
        Me.TextBoxDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDateCreated.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDateCreated.Location = New System.Drawing.Point(420, 9)
        Me.TextBoxDateCreated.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TextBoxDateCreated.Name = "TextBoxDateCreated"
        Me.TextBoxDateCreated.ReadOnly = True
        Me.TextBoxDateCreated.Size = New System.Drawing.Size(130, 13)
        Me.TextBoxDateCreated.TabIndex = 33
        Me.TextBoxDateCreated.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(343, 9)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 24)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Created"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(346, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 26)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Last Updated"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanelTrandet
        '
        Me.TableLayoutPanelTrandet.AutoSize = True
        Me.TableLayoutPanelTrandet.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTrandet.ColumnCount = 1
        Me.TableLayoutPanelTrandet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.Controls.Add(Me.dgvTranDet, 0, 0)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.TableLayoutPanel7, 0, 1)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.BindingNavigator_TranDet, 0, 2)
        Me.TableLayoutPanelTrandet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTrandet.Location = New System.Drawing.Point(0, 99)
        Me.TableLayoutPanelTrandet.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTrandet.Name = "TableLayoutPanelTrandet"
        Me.TableLayoutPanelTrandet.RowCount = 3
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.Size = New System.Drawing.Size(940, 311)
        Me.TableLayoutPanelTrandet.TabIndex = 3
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.AllowUserToResizeColumns = False
        Me.dgvTranDet.AllowUserToResizeRows = False
        Me.dgvTranDet.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.check_in, Me.idtrandet, Me.idtran1, Me.idgl4, Me.idclient, Me.idcheck, Me.idloan, Me.idaccount_register})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvTranDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTranDet.Location = New System.Drawing.Point(0, 0)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvTranDet.Size = New System.Drawing.Size(940, 236)
        Me.dgvTranDet.StandardTab = True
        Me.dgvTranDet.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel7.ColumnCount = 10
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.Label3, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalDebit, 6, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalCredit, 9, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxDifference, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ComboBoxOtherCash, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 236)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(940, 35)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(691, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.Label3.Size = New System.Drawing.Size(36, 33)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Totals"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalDebit.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(732, 4)
        Me.TextBoxTotalDebit.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalDebit.Name = "TextBoxTotalDebit"
        Me.TextBoxTotalDebit.ReadOnly = True
        Me.TextBoxTotalDebit.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTotalDebit.TabIndex = 1
        Me.TextBoxTotalDebit.TabStop = False
        Me.TextBoxTotalDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalCredit
        '
        Me.TextBoxTotalCredit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalCredit.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(837, 4)
        Me.TextBoxTotalCredit.Margin = New System.Windows.Forms.Padding(0, 2, 3, 0)
        Me.TextBoxTotalCredit.Name = "TextBoxTotalCredit"
        Me.TextBoxTotalCredit.ReadOnly = True
        Me.TextBoxTotalCredit.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTotalCredit.TabIndex = 2
        Me.TextBoxTotalCredit.TabStop = False
        Me.TextBoxTotalCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(525, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.Label5.Size = New System.Drawing.Size(56, 33)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Difference"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDifference
        '
        Me.TextBoxDifference.BackColor = System.Drawing.Color.White
        Me.TextBoxDifference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDifference.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDifference.ForeColor = System.Drawing.Color.Red
        Me.TextBoxDifference.Location = New System.Drawing.Point(586, 4)
        Me.TextBoxDifference.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxDifference.Name = "TextBoxDifference"
        Me.TextBoxDifference.ReadOnly = True
        Me.TextBoxDifference.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxDifference.TabIndex = 4
        Me.TextBoxDifference.TabStop = False
        Me.TextBoxDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxOtherCash
        '
        Me.ComboBoxOtherCash.BackColor = System.Drawing.Color.White
        Me.ComboBoxOtherCash.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOtherCash.FormattingEnabled = True
        Me.ComboBoxOtherCash.Location = New System.Drawing.Point(270, 4)
        Me.ComboBoxOtherCash.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxOtherCash.Name = "ComboBoxOtherCash"
        Me.ComboBoxOtherCash.Size = New System.Drawing.Size(250, 21)
        Me.ComboBoxOtherCash.TabIndex = 12
        Me.ComboBoxOtherCash.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(207, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.Label1.Size = New System.Drawing.Size(58, 33)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Cash Entry"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BindingNavigator_TranDet
        '
        Me.BindingNavigator_TranDet.AddNewItem = Nothing
        Me.BindingNavigator_TranDet.AutoSize = False
        Me.BindingNavigator_TranDet.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_TranDet.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator_TranDet.DeleteItem = Nothing
        Me.BindingNavigator_TranDet.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator_TranDet.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_TranDet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripButtonLoanRelease, Me.ToolStripButtonLoan, Me.ToolStripButtonAccount, Me.ToolStripButtonGL, Me.ToolStripButtonClient, Me.ToolStripSeparator7, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.ToolStripButtonTrandetDelete, Me.ToolStripButtonRemoveRef, Me.ToolStripButtonItemExplanation, Me.ToolStripButtonAddTranDet})
        Me.BindingNavigator_TranDet.Location = New System.Drawing.Point(6, 281)
        Me.BindingNavigator_TranDet.Margin = New System.Windows.Forms.Padding(6, 10, 0, 0)
        Me.BindingNavigator_TranDet.MoveFirstItem = Nothing
        Me.BindingNavigator_TranDet.MoveLastItem = Nothing
        Me.BindingNavigator_TranDet.MoveNextItem = Nothing
        Me.BindingNavigator_TranDet.MovePreviousItem = Nothing
        Me.BindingNavigator_TranDet.Name = "BindingNavigator_TranDet"
        Me.BindingNavigator_TranDet.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator_TranDet.Size = New System.Drawing.Size(764, 30)
        Me.BindingNavigator_TranDet.TabIndex = 1
        Me.BindingNavigator_TranDet.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 27)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripButtonLoanRelease
        '
        Me.ToolStripButtonLoanRelease.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonLoanRelease.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonLoanRelease.Image = CType(resources.GetObject("ToolStripButtonLoanRelease.Image"), System.Drawing.Image)
        Me.ToolStripButtonLoanRelease.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLoanRelease.Name = "ToolStripButtonLoanRelease"
        Me.ToolStripButtonLoanRelease.Size = New System.Drawing.Size(87, 27)
        Me.ToolStripButtonLoanRelease.Text = "For Release-F9"
        '
        'ToolStripButtonLoan
        '
        Me.ToolStripButtonLoan.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonLoan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonLoan.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonLoan.Image = CType(resources.GetObject("ToolStripButtonLoan.Image"), System.Drawing.Image)
        Me.ToolStripButtonLoan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLoan.Name = "ToolStripButtonLoan"
        Me.ToolStripButtonLoan.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonLoan.Size = New System.Drawing.Size(70, 27)
        Me.ToolStripButtonLoan.Text = "Loan-F10"
        Me.ToolStripButtonLoan.ToolTipText = "Select a Loan Released"
        '
        'ToolStripButtonAccount
        '
        Me.ToolStripButtonAccount.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAccount.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonAccount.Image = CType(resources.GetObject("ToolStripButtonAccount.Image"), System.Drawing.Image)
        Me.ToolStripButtonAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAccount.Name = "ToolStripButtonAccount"
        Me.ToolStripButtonAccount.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonAccount.Size = New System.Drawing.Size(66, 27)
        Me.ToolStripButtonAccount.Text = "Account"
        Me.ToolStripButtonAccount.ToolTipText = "Select an account (Share, Saving...)"
        '
        'ToolStripButtonGL
        '
        Me.ToolStripButtonGL.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonGL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonGL.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonGL.Image = CType(resources.GetObject("ToolStripButtonGL.Image"), System.Drawing.Image)
        Me.ToolStripButtonGL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonGL.Name = "ToolStripButtonGL"
        Me.ToolStripButtonGL.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonGL.Size = New System.Drawing.Size(35, 27)
        Me.ToolStripButtonGL.Text = "GL"
        Me.ToolStripButtonGL.ToolTipText = "Select a GL account (Cash, Cash in Bank..)"
        '
        'ToolStripButtonClient
        '
        Me.ToolStripButtonClient.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonClient.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonClient.Image = CType(resources.GetObject("ToolStripButtonClient.Image"), System.Drawing.Image)
        Me.ToolStripButtonClient.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonClient.Name = "ToolStripButtonClient"
        Me.ToolStripButtonClient.Size = New System.Drawing.Size(42, 27)
        Me.ToolStripButtonClient.Text = "Client"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 30)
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
        'ToolStripButtonTrandetDelete
        '
        Me.ToolStripButtonTrandetDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTrandetDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTrandetDelete.Image = CType(resources.GetObject("ToolStripButtonTrandetDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonTrandetDelete.Name = "ToolStripButtonTrandetDelete"
        Me.ToolStripButtonTrandetDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTrandetDelete.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButtonTrandetDelete.Text = "Delete"
        Me.ToolStripButtonTrandetDelete.ToolTipText = "Delete an item"
        '
        'ToolStripButtonRemoveRef
        '
        Me.ToolStripButtonRemoveRef.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemoveRef.Image = CType(resources.GetObject("ToolStripButtonRemoveRef.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemoveRef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemoveRef.Name = "ToolStripButtonRemoveRef"
        Me.ToolStripButtonRemoveRef.Size = New System.Drawing.Size(74, 27)
        Me.ToolStripButtonRemoveRef.Text = "Remove Ref"
        '
        'ToolStripButtonItemExplanation
        '
        Me.ToolStripButtonItemExplanation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonItemExplanation.Image = CType(resources.GetObject("ToolStripButtonItemExplanation.Image"), System.Drawing.Image)
        Me.ToolStripButtonItemExplanation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonItemExplanation.Name = "ToolStripButtonItemExplanation"
        Me.ToolStripButtonItemExplanation.Size = New System.Drawing.Size(123, 27)
        Me.ToolStripButtonItemExplanation.Text = "F3 - Item Explanation"
        '
        'ToolStripButtonAddTranDet
        '
        Me.ToolStripButtonAddTranDet.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAddTranDet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddTranDet.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButtonAddTranDet.Image = CType(resources.GetObject("ToolStripButtonAddTranDet.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddTranDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddTranDet.Name = "ToolStripButtonAddTranDet"
        Me.ToolStripButtonAddTranDet.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripButtonAddTranDet.Size = New System.Drawing.Size(81, 27)
        Me.ToolStripButtonAddTranDet.Text = "Add Item F12"
        Me.ToolStripButtonAddTranDet.ToolTipText = "Add an item"
        '
        'TableLayoutPanelCheck
        '
        Me.TableLayoutPanelCheck.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelCheck.ColumnCount = 1
        Me.TableLayoutPanelCheck.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCheck.Controls.Add(Me.dgvCheck, 0, 1)
        Me.TableLayoutPanelCheck.Controls.Add(Me.BindingNavigator_Check, 0, 0)
        Me.TableLayoutPanelCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCheck.Location = New System.Drawing.Point(0, 427)
        Me.TableLayoutPanelCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCheck.Name = "TableLayoutPanelCheck"
        Me.TableLayoutPanelCheck.RowCount = 2
        Me.TableLayoutPanelCheck.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCheck.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCheck.Size = New System.Drawing.Size(940, 10)
        Me.TableLayoutPanelCheck.TabIndex = 4
        '
        'dgvCheck
        '
        Me.dgvCheck.AllowUserToAddRows = False
        Me.dgvCheck.AllowUserToDeleteRows = False
        Me.dgvCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCheck.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bankname, Me.check_number, Me.check_date, Me.check_amount, Me.maker, Me.payee, Me.deposited, Me.date_deposited, Me.date_cleared, Me.idcheck_num, Me.idtran2, Me.idcheck_out, Me.idbank_our, Me.idclient1, Me.cleared, Me.idgl41})
        Me.dgvCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCheck.Location = New System.Drawing.Point(6, 0)
        Me.dgvCheck.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.dgvCheck.Name = "dgvCheck"
        Me.dgvCheck.Size = New System.Drawing.Size(928, 70)
        Me.dgvCheck.StandardTab = True
        Me.dgvCheck.TabIndex = 0
        Me.dgvCheck.Visible = False
        '
        'bankname
        '
        Me.bankname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.bankname.DataPropertyName = "bankname"
        Me.bankname.HeaderText = "Bank"
        Me.bankname.Name = "bankname"
        Me.bankname.ReadOnly = True
        Me.bankname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'check_number
        '
        Me.check_number.DataPropertyName = "check_number"
        Me.check_number.HeaderText = "Check Number"
        Me.check_number.MaxInputLength = 16
        Me.check_number.Name = "check_number"
        Me.check_number.ReadOnly = True
        Me.check_number.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'check_date
        '
        Me.check_date.DataPropertyName = "check_date"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "d"
        Me.check_date.DefaultCellStyle = DataGridViewCellStyle18
        Me.check_date.HeaderText = "Date"
        Me.check_date.MaxInputLength = 10
        Me.check_date.Name = "check_date"
        Me.check_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.check_date.Width = 80
        '
        'check_amount
        '
        Me.check_amount.DataPropertyName = "check_amount"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "n2"
        Me.check_amount.DefaultCellStyle = DataGridViewCellStyle19
        Me.check_amount.HeaderText = "Amount"
        Me.check_amount.MaxInputLength = 14
        Me.check_amount.Name = "check_amount"
        Me.check_amount.ReadOnly = True
        Me.check_amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'maker
        '
        Me.maker.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.maker.DataPropertyName = "maker"
        Me.maker.HeaderText = "Maker"
        Me.maker.Name = "maker"
        Me.maker.ReadOnly = True
        Me.maker.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'payee
        '
        Me.payee.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.payee.DataPropertyName = "payee"
        Me.payee.HeaderText = "Payee"
        Me.payee.Name = "payee"
        Me.payee.ReadOnly = True
        Me.payee.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'deposited
        '
        Me.deposited.DataPropertyName = "deposited"
        Me.deposited.HeaderText = "deposited"
        Me.deposited.Name = "deposited"
        Me.deposited.Visible = False
        '
        'date_deposited
        '
        Me.date_deposited.DataPropertyName = "date_deposited"
        Me.date_deposited.HeaderText = "date_deposited"
        Me.date_deposited.Name = "date_deposited"
        Me.date_deposited.Visible = False
        '
        'date_cleared
        '
        Me.date_cleared.DataPropertyName = "date_cleared"
        Me.date_cleared.HeaderText = "date_cleared"
        Me.date_cleared.Name = "date_cleared"
        Me.date_cleared.Visible = False
        '
        'idcheck_num
        '
        Me.idcheck_num.DataPropertyName = "idcheck_num"
        Me.idcheck_num.HeaderText = "idcheck_num"
        Me.idcheck_num.Name = "idcheck_num"
        Me.idcheck_num.Visible = False
        '
        'idtran2
        '
        Me.idtran2.DataPropertyName = "idtran"
        Me.idtran2.HeaderText = "idtran"
        Me.idtran2.Name = "idtran2"
        Me.idtran2.Visible = False
        '
        'idcheck_out
        '
        Me.idcheck_out.DataPropertyName = "idcheck_out"
        Me.idcheck_out.HeaderText = "idcheck_out"
        Me.idcheck_out.Name = "idcheck_out"
        Me.idcheck_out.Visible = False
        '
        'idbank_our
        '
        Me.idbank_our.DataPropertyName = "idbank_our"
        Me.idbank_our.HeaderText = "idbank_our"
        Me.idbank_our.Name = "idbank_our"
        Me.idbank_our.Visible = False
        '
        'idclient1
        '
        Me.idclient1.DataPropertyName = "idclient"
        Me.idclient1.HeaderText = "idclient"
        Me.idclient1.Name = "idclient1"
        Me.idclient1.Visible = False
        '
        'cleared
        '
        Me.cleared.DataPropertyName = "cleared"
        Me.cleared.HeaderText = "cleared"
        Me.cleared.Name = "cleared"
        Me.cleared.Visible = False
        '
        'idgl41
        '
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.Visible = False
        '
        'BindingNavigator_Check
        '
        Me.BindingNavigator_Check.AddNewItem = Nothing
        Me.BindingNavigator_Check.AutoSize = False
        Me.BindingNavigator_Check.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_Check.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigator_Check.DeleteItem = Nothing
        Me.BindingNavigator_Check.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator_Check.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_Check.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator9, Me.ToolStripButtonAddCheck, Me.ToolStripSeparator12, Me.ToolStripButtonBankCheck, Me.ToolStripButtonPayee, Me.ToolStripSeparator11, Me.ToolStripLabel5, Me.ToolStripTextBoxTotalChecks, Me.ToolStripSeparator10, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.ToolStripButtonCheckDelete})
        Me.BindingNavigator_Check.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator_Check.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.BindingNavigator_Check.MoveFirstItem = Nothing
        Me.BindingNavigator_Check.MoveLastItem = Nothing
        Me.BindingNavigator_Check.MoveNextItem = Nothing
        Me.BindingNavigator_Check.MovePreviousItem = Nothing
        Me.BindingNavigator_Check.Name = "BindingNavigator_Check"
        Me.BindingNavigator_Check.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_Check.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigator_Check.Size = New System.Drawing.Size(784, 25)
        Me.BindingNavigator_Check.TabIndex = 1
        Me.BindingNavigator_Check.Text = "BindingNavigator2"
        Me.BindingNavigator_Check.Visible = False
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem1.Text = "of {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Total number of items"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripLabel2.Text = "Check Issue"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAddCheck
        '
        Me.ToolStripButtonAddCheck.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAddCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddCheck.Image = CType(resources.GetObject("ToolStripButtonAddCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddCheck.Name = "ToolStripButtonAddCheck"
        Me.ToolStripButtonAddCheck.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripButtonAddCheck.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripButtonAddCheck.Text = "Add Check"
        Me.ToolStripButtonAddCheck.ToolTipText = "Add check item "
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonBankCheck
        '
        Me.ToolStripButtonBankCheck.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonBankCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonBankCheck.Image = CType(resources.GetObject("ToolStripButtonBankCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonBankCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBankCheck.Name = "ToolStripButtonBankCheck"
        Me.ToolStripButtonBankCheck.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonBankCheck.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripButtonBankCheck.Text = "Bank"
        Me.ToolStripButtonBankCheck.ToolTipText = "Select a bank"
        '
        'ToolStripButtonPayee
        '
        Me.ToolStripButtonPayee.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonPayee.Image = CType(resources.GetObject("ToolStripButtonPayee.Image"), System.Drawing.Image)
        Me.ToolStripButtonPayee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPayee.Name = "ToolStripButtonPayee"
        Me.ToolStripButtonPayee.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripButtonPayee.Text = "Payee"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripLabel5.Size = New System.Drawing.Size(78, 22)
        Me.ToolStripLabel5.Text = "Total Check"
        '
        'ToolStripTextBoxTotalChecks
        '
        Me.ToolStripTextBoxTotalChecks.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBoxTotalChecks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBoxTotalChecks.ForeColor = System.Drawing.Color.Red
        Me.ToolStripTextBoxTotalChecks.Name = "ToolStripTextBoxTotalChecks"
        Me.ToolStripTextBoxTotalChecks.ReadOnly = True
        Me.ToolStripTextBoxTotalChecks.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBoxTotalChecks.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.ToolTipText = "Current position"
        '
        'ToolStripButtonCheckDelete
        '
        Me.ToolStripButtonCheckDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonCheckDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonCheckDelete.Image = CType(resources.GetObject("ToolStripButtonCheckDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonCheckDelete.Name = "ToolStripButtonCheckDelete"
        Me.ToolStripButtonCheckDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonCheckDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonCheckDelete.Text = "Delete"
        Me.ToolStripButtonCheckDelete.ToolTipText = "Delete a check"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxExplanation, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnAddExp, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 437)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(940, 61)
        Me.TableLayoutPanel6.TabIndex = 7
        '
        'TextBoxExplanation
        '
        Me.TextBoxExplanation.BackColor = System.Drawing.Color.White
        Me.TextBoxExplanation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxExplanation.Location = New System.Drawing.Point(6, 15)
        Me.TextBoxExplanation.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TextBoxExplanation.MaxLength = 300
        Me.TextBoxExplanation.Multiline = True
        Me.TextBoxExplanation.Name = "TextBoxExplanation"
        Me.TextBoxExplanation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxExplanation.Size = New System.Drawing.Size(828, 46)
        Me.TextBoxExplanation.TabIndex = 6
        Me.TextBoxExplanation.TabStop = False
        '
        'btnAddExp
        '
        Me.btnAddExp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddExp.Location = New System.Drawing.Point(837, 18)
        Me.btnAddExp.Name = "btnAddExp"
        Me.btnAddExp.Size = New System.Drawing.Size(100, 40)
        Me.btnAddExp.TabIndex = 1
        Me.btnAddExp.Text = "Add Explanation"
        Me.btnAddExp.UseVisualStyleBackColor = True
        '
        'BindingNavigator_Tran
        '
        Me.BindingNavigator_Tran.AddNewItem = Nothing
        Me.BindingNavigator_Tran.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BindingNavigator_Tran.CountItem = Me.BindingNavigatorCountItem2
        Me.BindingNavigator_Tran.DeleteItem = Nothing
        Me.BindingNavigator_Tran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator_Tran.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_Tran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.ToolStripLabel4, Me.ToolStripSeparator5, Me.ToolStripButtonTranDelete, Me.ToolStripButtonF1, Me.ToolStripButtonHotKeys})
        Me.BindingNavigator_Tran.Location = New System.Drawing.Point(6, 498)
        Me.BindingNavigator_Tran.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigator_Tran.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigator_Tran.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigator_Tran.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigator_Tran.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigator_Tran.Name = "BindingNavigator_Tran"
        Me.BindingNavigator_Tran.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_Tran.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigator_Tran.Size = New System.Drawing.Size(928, 25)
        Me.BindingNavigator_Tran.TabIndex = 2
        Me.BindingNavigator_Tran.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem2
        '
        Me.BindingNavigatorCountItem2.Name = "BindingNavigatorCountItem2"
        Me.BindingNavigatorCountItem2.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem2.Text = "of {0}"
        Me.BindingNavigatorCountItem2.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem2
        '
        Me.BindingNavigatorMoveFirstItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem2.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem2.Name = "BindingNavigatorMoveFirstItem2"
        Me.BindingNavigatorMoveFirstItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem2.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem2
        '
        Me.BindingNavigatorMovePreviousItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem2.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem2.Name = "BindingNavigatorMovePreviousItem2"
        Me.BindingNavigatorMovePreviousItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem2.Text = "Move previous"
        '
        'BindingNavigatorSeparator6
        '
        Me.BindingNavigatorSeparator6.Name = "BindingNavigatorSeparator6"
        Me.BindingNavigatorSeparator6.Size = New System.Drawing.Size(6, 25)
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
        Me.BindingNavigatorSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem2
        '
        Me.BindingNavigatorMoveNextItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem2.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem2.Name = "BindingNavigatorMoveNextItem2"
        Me.BindingNavigatorMoveNextItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem2.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem2
        '
        Me.BindingNavigatorMoveLastItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem2.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem2.Name = "BindingNavigatorMoveLastItem2"
        Me.BindingNavigatorMoveLastItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem2.Text = "Move last"
        '
        'BindingNavigatorSeparator8
        '
        Me.BindingNavigatorSeparator8.Name = "BindingNavigatorSeparator8"
        Me.BindingNavigatorSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel4.Text = "Document"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonTranDelete
        '
        Me.ToolStripButtonTranDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTranDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTranDelete.Image = CType(resources.GetObject("ToolStripButtonTranDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonTranDelete.Name = "ToolStripButtonTranDelete"
        Me.ToolStripButtonTranDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTranDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonTranDelete.Text = "Delete"
        Me.ToolStripButtonTranDelete.ToolTipText = "Delete this document"
        '
        'ToolStripButtonF1
        '
        Me.ToolStripButtonF1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonF1.Image = CType(resources.GetObject("ToolStripButtonF1.Image"), System.Drawing.Image)
        Me.ToolStripButtonF1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonF1.Name = "ToolStripButtonF1"
        Me.ToolStripButtonF1.Size = New System.Drawing.Size(53, 22)
        Me.ToolStripButtonF1.Text = "F1-Help"
        Me.ToolStripButtonF1.Visible = False
        '
        'ToolStripButtonHotKeys
        '
        Me.ToolStripButtonHotKeys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonHotKeys.Image = CType(resources.GetObject("ToolStripButtonHotKeys.Image"), System.Drawing.Image)
        Me.ToolStripButtonHotKeys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHotKeys.Name = "ToolStripButtonHotKeys"
        Me.ToolStripButtonHotKeys.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonHotKeys.Text = "Hot-Keys"
        Me.ToolStripButtonHotKeys.Visible = False
        '
        'PanelSeparationLine
        '
        Me.PanelSeparationLine.BackColor = System.Drawing.Color.Silver
        Me.PanelSeparationLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSeparationLine.Location = New System.Drawing.Point(3, 415)
        Me.PanelSeparationLine.Margin = New System.Windows.Forms.Padding(3, 5, 3, 10)
        Me.PanelSeparationLine.Name = "PanelSeparationLine"
        Me.PanelSeparationLine.Size = New System.Drawing.Size(934, 2)
        Me.PanelSeparationLine.TabIndex = 8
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
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "doc_num_loan"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Loan Ref"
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
        Me.DataGridViewTextBoxColumn3.Width = 70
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "check_in"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Chk"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.ToolTipText = "Set the check amount"
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 30
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "idtrandet"
        Me.DataGridViewTextBoxColumn10.HeaderText = "idtrandet"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn11.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn12.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn13.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idcheck"
        Me.DataGridViewTextBoxColumn14.HeaderText = "idcheck"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "check_number"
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "d"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle12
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
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "check_amount"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn17.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn17.MaxInputLength = 14
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "bankname"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "n2"
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn18.HeaderText = "Bank"
        Me.DataGridViewTextBoxColumn18.MaxInputLength = 14
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "branch"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "d"
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn19.HeaderText = "Branch"
        Me.DataGridViewTextBoxColumn19.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "account_name"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn20.HeaderText = "Payor"
        Me.DataGridViewTextBoxColumn20.MaxInputLength = 14
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        Me.DataGridViewTextBoxColumn22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "check_type"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Visible = False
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
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn30.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Visible = False
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "cleared"
        Me.DataGridViewTextBoxColumn31.HeaderText = "cleared"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Visible = False
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn32.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.Visible = False
        '
        'doc_num_loan
        '
        Me.doc_num_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.doc_num_loan.DataPropertyName = "doc_num_loan"
        Me.doc_num_loan.HeaderText = "Loan Ref"
        Me.doc_num_loan.Name = "doc_num_loan"
        Me.doc_num_loan.ReadOnly = True
        Me.doc_num_loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_loan.Width = 57
        '
        'doc_num_ar
        '
        Me.doc_num_ar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.doc_num_ar.DataPropertyName = "doc_num_ar"
        Me.doc_num_ar.HeaderText = "Acct Ref"
        Me.doc_num_ar.Name = "doc_num_ar"
        Me.doc_num_ar.ReadOnly = True
        Me.doc_num_ar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_ar.Width = 55
        '
        'client_code
        '
        Me.client_code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        Me.client_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.client_code.Width = 38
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
        Me.gl4_code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl4_code.Width = 38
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle3
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle6
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'check_in
        '
        Me.check_in.DataPropertyName = "check_in"
        Me.check_in.HeaderText = "Chk"
        Me.check_in.Name = "check_in"
        Me.check_in.ReadOnly = True
        Me.check_in.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.check_in.ToolTipText = "Set the check amount"
        Me.check_in.Visible = False
        Me.check_in.Width = 30
        '
        'idtrandet
        '
        Me.idtrandet.DataPropertyName = "idtrandet"
        Me.idtrandet.HeaderText = "idtrandet"
        Me.idtrandet.Name = "idtrandet"
        Me.idtrandet.Visible = False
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
        'idcheck
        '
        Me.idcheck.DataPropertyName = "idcheck"
        Me.idcheck.HeaderText = "idcheck"
        Me.idcheck.Name = "idcheck"
        Me.idcheck.Visible = False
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
        'frmTranCashDisbursementCash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTranCashDisbursementCash"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Disbursement-Cash"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelTran.ResumeLayout(False)
        Me.TableLayoutPanelTran.PerformLayout()
        Me.TableLayoutPanelTrandet.ResumeLayout(False)
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_TranDet.ResumeLayout(False)
        Me.BindingNavigator_TranDet.PerformLayout()
        Me.TableLayoutPanelCheck.ResumeLayout(False)
        CType(Me.dgvCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator_Check, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_Check.ResumeLayout(False)
        Me.BindingNavigator_Check.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_Tran.ResumeLayout(False)
        Me.BindingNavigator_Tran.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
