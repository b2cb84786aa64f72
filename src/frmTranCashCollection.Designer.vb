Partial Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTranCashCollection))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonStartingNumber = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRefreshData = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ButtonChangeCollector = New System.Windows.Forms.Button()
        Me.ButtonCOHDebit = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonCustomPrint = New System.Windows.Forms.Button()
        Me.ButtonCollectorSetting = New System.Windows.Forms.Button()
        Me.TextBoxCollectorSetting = New System.Windows.Forms.TextBox()
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.ButtonPost = New System.Windows.Forms.Button()
        Me.ButtonSetDate = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelTran = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.TextBoxCollector = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxDocNum = New System.Windows.Forms.TextBox()
        Me.DateTimePickerDocDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCancelled = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSummary = New System.Windows.Forms.CheckBox()
        Me.TextBoxDocNumID = New System.Windows.Forms.TextBox()
        Me.TextBoxLastUpdate = New System.Windows.Forms.TextBox()
        Me.TextBoxDateCreated = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxDocType = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelTrandet = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvTranDet = New System.Windows.Forms.DataGridView()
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
        Me.TableLayoutPanelTotals = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalCredit = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalCash = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxTotalAmount = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalCheck = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxOtherCash = New System.Windows.Forms.ComboBox()
        Me.CheckBoxSelectOtherCash = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxTotalCollection = New System.Windows.Forms.TextBox()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckBoxWithFines = New System.Windows.Forms.CheckBox()
        Me.BindingNavigator_TranDet = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButtonLoan = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAccount = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonGL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButtonTrandetDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonItemExplanation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonEditGL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddTranDet = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanelCheck = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigator_Check = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButtonAddCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonBankCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonBankBranchCheck = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButtonCheckDelete = New System.Windows.Forms.ToolStripButton()
        Me.dgvCheck = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelExplanation = New System.Windows.Forms.TableLayoutPanel()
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
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButtonTranDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonF1Help = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonHotKeys = New System.Windows.Forms.ToolStripButton()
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
        Me.TableLayoutPanelButtons.SuspendLayout()
        Me.TableLayoutPanelTran.SuspendLayout()
        Me.TableLayoutPanelTrandet.SuspendLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelTotals.SuspendLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_TranDet.SuspendLayout()
        Me.TableLayoutPanelCheck.SuspendLayout()
        CType(Me.BindingNavigator_Check, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_Check.SuspendLayout()
        CType(Me.dgvCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelExplanation.SuspendLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_Tran.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelButtons, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTran, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTrandet, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelCheck, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelExplanation, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator_Tran, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 617)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanelButtons
        '
        Me.TableLayoutPanelButtons.AutoSize = True
        Me.TableLayoutPanelButtons.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelButtons.ColumnCount = 10
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonStartingNumber, 3, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnClose, 8, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnRefreshData, 7, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnSave, 6, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonChangeCollector, 2, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonCOHDebit, 2, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonSearch, 8, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonCustomPrint, 1, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonCollectorSetting, 3, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.TextBoxCollectorSetting, 4, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.TextBoxStartingNumber, 4, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnAdd, 6, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonPost, 7, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonSetDate, 1, 2)
        Me.TableLayoutPanelButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelButtons.Location = New System.Drawing.Point(0, 525)
        Me.TableLayoutPanelButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelButtons.Name = "TableLayoutPanelButtons"
        Me.TableLayoutPanelButtons.RowCount = 4
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelButtons.Size = New System.Drawing.Size(940, 92)
        Me.TableLayoutPanelButtons.TabIndex = 0
        Me.TableLayoutPanelButtons.TabStop = True
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(247, 8)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(106, 35)
        Me.ButtonStartingNumber.TabIndex = 1
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "Starting Num - F2"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(807, 49)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(106, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRefreshData
        '
        Me.btnRefreshData.BackColor = System.Drawing.SystemColors.Control
        Me.btnRefreshData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefreshData.Location = New System.Drawing.Point(695, 49)
        Me.btnRefreshData.Name = "btnRefreshData"
        Me.btnRefreshData.Size = New System.Drawing.Size(106, 35)
        Me.btnRefreshData.TabIndex = 1
        Me.btnRefreshData.TabStop = False
        Me.btnRefreshData.Text = "Refresh"
        Me.btnRefreshData.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.Location = New System.Drawing.Point(583, 49)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(106, 35)
        Me.btnSave.TabIndex = 5
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ButtonChangeCollector
        '
        Me.ButtonChangeCollector.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonChangeCollector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonChangeCollector.Location = New System.Drawing.Point(135, 8)
        Me.ButtonChangeCollector.Name = "ButtonChangeCollector"
        Me.ButtonChangeCollector.Size = New System.Drawing.Size(106, 35)
        Me.ButtonChangeCollector.TabIndex = 32
        Me.ButtonChangeCollector.TabStop = False
        Me.ButtonChangeCollector.Text = "Change Collector"
        Me.ButtonChangeCollector.UseVisualStyleBackColor = True
        '
        'ButtonCOHDebit
        '
        Me.ButtonCOHDebit.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCOHDebit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCOHDebit.Location = New System.Drawing.Point(135, 49)
        Me.ButtonCOHDebit.Name = "ButtonCOHDebit"
        Me.ButtonCOHDebit.Size = New System.Drawing.Size(106, 35)
        Me.ButtonCOHDebit.TabIndex = 33
        Me.ButtonCOHDebit.TabStop = False
        Me.ButtonCOHDebit.Text = "COH-Default"
        Me.ButtonCOHDebit.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearch.Location = New System.Drawing.Point(807, 8)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(106, 35)
        Me.ButtonSearch.TabIndex = 3
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonCustomPrint
        '
        Me.ButtonCustomPrint.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCustomPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCustomPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ButtonCustomPrint.Location = New System.Drawing.Point(23, 8)
        Me.ButtonCustomPrint.Name = "ButtonCustomPrint"
        Me.ButtonCustomPrint.Size = New System.Drawing.Size(106, 35)
        Me.ButtonCustomPrint.TabIndex = 1
        Me.ButtonCustomPrint.Text = "Print - F8"
        Me.ButtonCustomPrint.UseVisualStyleBackColor = True
        '
        'ButtonCollectorSetting
        '
        Me.ButtonCollectorSetting.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCollectorSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCollectorSetting.Location = New System.Drawing.Point(247, 49)
        Me.ButtonCollectorSetting.Name = "ButtonCollectorSetting"
        Me.ButtonCollectorSetting.Size = New System.Drawing.Size(106, 35)
        Me.ButtonCollectorSetting.TabIndex = 2
        Me.ButtonCollectorSetting.TabStop = False
        Me.ButtonCollectorSetting.Text = "Collector Setting"
        Me.ButtonCollectorSetting.UseVisualStyleBackColor = True
        '
        'TextBoxCollectorSetting
        '
        Me.TextBoxCollectorSetting.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelButtons.SetColumnSpan(Me.TextBoxCollectorSetting, 2)
        Me.TextBoxCollectorSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCollectorSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCollectorSetting.Location = New System.Drawing.Point(360, 50)
        Me.TextBoxCollectorSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxCollectorSetting.Name = "TextBoxCollectorSetting"
        Me.TextBoxCollectorSetting.ReadOnly = True
        Me.TextBoxCollectorSetting.Size = New System.Drawing.Size(216, 22)
        Me.TextBoxCollectorSetting.TabIndex = 31
        Me.TextBoxCollectorSetting.TabStop = False
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelButtons.SetColumnSpan(Me.TextBoxStartingNumber, 2)
        Me.TextBoxStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxStartingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(360, 9)
        Me.TextBoxStartingNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.ReadOnly = True
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(216, 22)
        Me.TextBoxStartingNumber.TabIndex = 28
        Me.TextBoxStartingNumber.TabStop = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.Location = New System.Drawing.Point(583, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(106, 35)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Add New +"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'ButtonPost
        '
        Me.ButtonPost.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPost.Location = New System.Drawing.Point(695, 8)
        Me.ButtonPost.Name = "ButtonPost"
        Me.ButtonPost.Size = New System.Drawing.Size(106, 35)
        Me.ButtonPost.TabIndex = 0
        Me.ButtonPost.Text = "Post"
        Me.ButtonPost.UseVisualStyleBackColor = True
        '
        'ButtonSetDate
        '
        Me.ButtonSetDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetDate.Location = New System.Drawing.Point(23, 49)
        Me.ButtonSetDate.Name = "ButtonSetDate"
        Me.ButtonSetDate.Size = New System.Drawing.Size(106, 35)
        Me.ButtonSetDate.TabIndex = 34
        Me.ButtonSetDate.TabStop = False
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
        Me.LabelTitle.Text = "Cash Collection"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTran
        '
        Me.TableLayoutPanelTran.AutoSize = True
        Me.TableLayoutPanelTran.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelTran.ColumnCount = 9
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxUser, 1, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxCollector, 1, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNum, 8, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.DateTimePickerDocDate, 8, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label4, 7, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxPosted, 6, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxCancelled, 6, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxSummary, 5, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNumID, 5, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxLastUpdate, 3, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDateCreated, 3, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label10, 2, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label11, 2, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocType, 7, 0)
        Me.TableLayoutPanelTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTran.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanelTran.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanelTran.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.TableLayoutPanelTran.Name = "TableLayoutPanelTran"
        Me.TableLayoutPanelTran.RowCount = 2
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelTran.Size = New System.Drawing.Size(940, 56)
        Me.TableLayoutPanelTran.TabIndex = 2
        '
        'TextBoxUser
        '
        Me.TextBoxUser.BackColor = System.Drawing.Color.White
        Me.TextBoxUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxUser.ForeColor = System.Drawing.Color.Black
        Me.TextBoxUser.Location = New System.Drawing.Point(70, 28)
        Me.TextBoxUser.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.ReadOnly = True
        Me.TextBoxUser.Size = New System.Drawing.Size(263, 13)
        Me.TextBoxUser.TabIndex = 16
        Me.TextBoxUser.TabStop = False
        Me.TextBoxUser.Text = "Name"
        '
        'TextBoxCollector
        '
        Me.TextBoxCollector.BackColor = System.Drawing.Color.White
        Me.TextBoxCollector.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCollector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCollector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCollector.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCollector.Location = New System.Drawing.Point(70, 4)
        Me.TextBoxCollector.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TextBoxCollector.Name = "TextBoxCollector"
        Me.TextBoxCollector.ReadOnly = True
        Me.TextBoxCollector.Size = New System.Drawing.Size(263, 13)
        Me.TextBoxCollector.TabIndex = 22
        Me.TextBoxCollector.TabStop = False
        Me.TextBoxCollector.Text = "Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(0, 28)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 28)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Created by:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(0, 4)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 24)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Collector:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxDocNum
        '
        Me.TextBoxDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDocNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocNum.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDocNum.Location = New System.Drawing.Point(784, 2)
        Me.TextBoxDocNum.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxDocNum.Name = "TextBoxDocNum"
        Me.TextBoxDocNum.ReadOnly = True
        Me.TextBoxDocNum.Size = New System.Drawing.Size(154, 24)
        Me.TextBoxDocNum.TabIndex = 3
        Me.TextBoxDocNum.TabStop = False
        Me.TextBoxDocNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CalendarForeColor = System.Drawing.Color.White
        Me.DateTimePickerDocDate.CalendarMonthBackground = System.Drawing.Color.DimGray
        Me.DateTimePickerDocDate.CalendarTitleBackColor = System.Drawing.Color.DimGray
        Me.DateTimePickerDocDate.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDocDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePickerDocDate.Enabled = False
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(784, 30)
        Me.DateTimePickerDocDate.Margin = New System.Windows.Forms.Padding(2)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(154, 22)
        Me.DateTimePickerDocDate.TabIndex = 24
        Me.DateTimePickerDocDate.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(736, 28)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 28)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = " F11"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.AutoSize = True
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxPosted.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxPosted.ForeColor = System.Drawing.Color.White
        Me.CheckBoxPosted.Location = New System.Drawing.Point(645, 0)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Size = New System.Drawing.Size(91, 28)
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
        Me.CheckBoxCancelled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxCancelled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCancelled.ForeColor = System.Drawing.Color.White
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(645, 28)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(91, 28)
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
        Me.CheckBoxSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxSummary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSummary.ForeColor = System.Drawing.Color.White
        Me.CheckBoxSummary.Location = New System.Drawing.Point(565, 0)
        Me.CheckBoxSummary.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxSummary.Name = "CheckBoxSummary"
        Me.CheckBoxSummary.Size = New System.Drawing.Size(80, 28)
        Me.CheckBoxSummary.TabIndex = 27
        Me.CheckBoxSummary.TabStop = False
        Me.CheckBoxSummary.Text = "Summarized"
        Me.CheckBoxSummary.UseVisualStyleBackColor = False
        '
        'TextBoxDocNumID
        '
        Me.TextBoxDocNumID.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNumID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocNumID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocNumID.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxDocNumID.Location = New System.Drawing.Point(568, 31)
        Me.TextBoxDocNumID.Name = "TextBoxDocNumID"
        Me.TextBoxDocNumID.ReadOnly = True
        Me.TextBoxDocNumID.Size = New System.Drawing.Size(74, 13)
        Me.TextBoxDocNumID.TabIndex = 25
        Me.TextBoxDocNumID.TabStop = False
        '
        'TextBoxLastUpdate
        '
        Me.TextBoxLastUpdate.BackColor = System.Drawing.Color.White
        Me.TextBoxLastUpdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxLastUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxLastUpdate.ForeColor = System.Drawing.Color.Black
        Me.TextBoxLastUpdate.Location = New System.Drawing.Point(404, 28)
        Me.TextBoxLastUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLastUpdate.Name = "TextBoxLastUpdate"
        Me.TextBoxLastUpdate.ReadOnly = True
        Me.TextBoxLastUpdate.Size = New System.Drawing.Size(141, 13)
        Me.TextBoxLastUpdate.TabIndex = 28
        Me.TextBoxLastUpdate.TabStop = False
        '
        'TextBoxDateCreated
        '
        Me.TextBoxDateCreated.BackColor = System.Drawing.Color.White
        Me.TextBoxDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDateCreated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDateCreated.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDateCreated.Location = New System.Drawing.Point(404, 4)
        Me.TextBoxDateCreated.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TextBoxDateCreated.Name = "TextBoxDateCreated"
        Me.TextBoxDateCreated.ReadOnly = True
        Me.TextBoxDateCreated.Size = New System.Drawing.Size(141, 13)
        Me.TextBoxDateCreated.TabIndex = 29
        Me.TextBoxDateCreated.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(333, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 24)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Created"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(333, 28)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 28)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Last Updated"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxDocType
        '
        Me.TextBoxDocType.BackColor = System.Drawing.Color.White
        Me.TextBoxDocType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocType.ForeColor = System.Drawing.Color.White
        Me.TextBoxDocType.Location = New System.Drawing.Point(739, 3)
        Me.TextBoxDocType.Name = "TextBoxDocType"
        Me.TextBoxDocType.ReadOnly = True
        Me.TextBoxDocType.Size = New System.Drawing.Size(40, 13)
        Me.TextBoxDocType.TabIndex = 17
        Me.TextBoxDocType.TabStop = False
        Me.TextBoxDocType.Text = "OR"
        Me.TextBoxDocType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxDocType.Visible = False
        '
        'TableLayoutPanelTrandet
        '
        Me.TableLayoutPanelTrandet.AutoSize = True
        Me.TableLayoutPanelTrandet.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTrandet.ColumnCount = 1
        Me.TableLayoutPanelTrandet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.Controls.Add(Me.dgvTranDet, 0, 0)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.TableLayoutPanelTotals, 0, 1)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.BindingNavigator_TranDet, 0, 2)
        Me.TableLayoutPanelTrandet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTrandet.Location = New System.Drawing.Point(0, 96)
        Me.TableLayoutPanelTrandet.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTrandet.Name = "TableLayoutPanelTrandet"
        Me.TableLayoutPanelTrandet.RowCount = 3
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.Size = New System.Drawing.Size(940, 260)
        Me.TableLayoutPanelTrandet.TabIndex = 3
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvTranDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTranDet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTranDet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.check_in, Me.idtrandet, Me.idtran1, Me.idgl4, Me.idclient, Me.idcheck, Me.idloan, Me.idaccount_register})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvTranDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTranDet.Location = New System.Drawing.Point(0, 0)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTranDet.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTranDet.Size = New System.Drawing.Size(940, 146)
        Me.dgvTranDet.StandardTab = True
        Me.dgvTranDet.TabIndex = 6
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle2
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle3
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
        'TableLayoutPanelTotals
        '
        Me.TableLayoutPanelTotals.AutoSize = True
        Me.TableLayoutPanelTotals.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelTotals.ColumnCount = 15
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label3, 9, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalDebit, 10, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCredit, 13, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCash, 5, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label1, 3, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalAmount, 5, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCheck, 5, 3)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label2, 3, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label6, 3, 3)
        Me.TableLayoutPanelTotals.Controls.Add(Me.ComboBoxOtherCash, 1, 3)
        Me.TableLayoutPanelTotals.Controls.Add(Me.CheckBoxSelectOtherCash, 1, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label5, 10, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCollection, 10, 3)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxSearch, 1, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.CheckBoxWithFines, 0, 2)
        Me.TableLayoutPanelTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTotals.Location = New System.Drawing.Point(0, 146)
        Me.TableLayoutPanelTotals.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.TableLayoutPanelTotals.Name = "TableLayoutPanelTotals"
        Me.TableLayoutPanelTotals.RowCount = 4
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTotals.Size = New System.Drawing.Size(940, 73)
        Me.TableLayoutPanelTotals.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(664, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Totals"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalDebit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalDebit.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(703, 6)
        Me.TextBoxTotalDebit.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalDebit.Name = "TextBoxTotalDebit"
        Me.TextBoxTotalDebit.ReadOnly = True
        Me.TextBoxTotalDebit.Size = New System.Drawing.Size(102, 21)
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
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(810, 6)
        Me.TextBoxTotalCredit.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalCredit.Name = "TextBoxTotalCredit"
        Me.TextBoxTotalCredit.ReadOnly = True
        Me.TextBoxTotalCredit.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTotalCredit.TabIndex = 2
        Me.TextBoxTotalCredit.TabStop = False
        Me.TextBoxTotalCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalCash
        '
        Me.TextBoxTotalCash.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCash.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTotalCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalCash.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalCash.Location = New System.Drawing.Point(535, 27)
        Me.TextBoxTotalCash.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalCash.Name = "TextBoxTotalCash"
        Me.TextBoxTotalCash.ReadOnly = True
        Me.TextBoxTotalCash.Size = New System.Drawing.Size(100, 13)
        Me.TextBoxTotalCash.TabIndex = 5
        Me.TextBoxTotalCash.TabStop = False
        Me.TextBoxTotalCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(465, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Total Cash"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxTotalAmount
        '
        Me.TextBoxTotalAmount.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalAmount.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTotalAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalAmount.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalAmount.Location = New System.Drawing.Point(535, 6)
        Me.TextBoxTotalAmount.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalAmount.Name = "TextBoxTotalAmount"
        Me.TextBoxTotalAmount.ReadOnly = True
        Me.TextBoxTotalAmount.Size = New System.Drawing.Size(100, 13)
        Me.TextBoxTotalAmount.TabIndex = 7
        Me.TextBoxTotalAmount.TabStop = False
        Me.TextBoxTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalCheck
        '
        Me.TextBoxTotalCheck.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCheck.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTotalCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalCheck.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalCheck.Location = New System.Drawing.Point(535, 50)
        Me.TextBoxTotalCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalCheck.Name = "TextBoxTotalCheck"
        Me.TextBoxTotalCheck.ReadOnly = True
        Me.TextBoxTotalCheck.Size = New System.Drawing.Size(100, 13)
        Me.TextBoxTotalCheck.TabIndex = 8
        Me.TextBoxTotalCheck.TabStop = False
        Me.TextBoxTotalCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(465, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 23)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Total Amount"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(465, 50)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 23)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Total Check"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxOtherCash
        '
        Me.ComboBoxOtherCash.BackColor = System.Drawing.Color.White
        Me.ComboBoxOtherCash.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOtherCash.FormattingEnabled = True
        Me.ComboBoxOtherCash.Location = New System.Drawing.Point(224, 50)
        Me.ComboBoxOtherCash.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ComboBoxOtherCash.Name = "ComboBoxOtherCash"
        Me.ComboBoxOtherCash.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxOtherCash.TabIndex = 11
        Me.ComboBoxOtherCash.TabStop = False
        '
        'CheckBoxSelectOtherCash
        '
        Me.CheckBoxSelectOtherCash.AutoSize = True
        Me.CheckBoxSelectOtherCash.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSelectOtherCash.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBoxSelectOtherCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSelectOtherCash.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSelectOtherCash.Location = New System.Drawing.Point(224, 27)
        Me.CheckBoxSelectOtherCash.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxSelectOtherCash.Name = "CheckBoxSelectOtherCash"
        Me.CheckBoxSelectOtherCash.Size = New System.Drawing.Size(109, 23)
        Me.CheckBoxSelectOtherCash.TabIndex = 12
        Me.CheckBoxSelectOtherCash.TabStop = False
        Me.CheckBoxSelectOtherCash.Text = "Select Other Cash"
        Me.CheckBoxSelectOtherCash.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(706, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Total Collection"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'TextBoxTotalCollection
        '
        Me.TextBoxTotalCollection.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCollection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxTotalCollection.Location = New System.Drawing.Point(703, 50)
        Me.TextBoxTotalCollection.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalCollection.Name = "TextBoxTotalCollection"
        Me.TextBoxTotalCollection.ReadOnly = True
        Me.TextBoxTotalCollection.Size = New System.Drawing.Size(83, 13)
        Me.TextBoxTotalCollection.TabIndex = 4
        Me.TextBoxTotalCollection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxTotalCollection.Visible = False
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.BackColor = System.Drawing.Color.White
        Me.TextBoxSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSearch.Location = New System.Drawing.Point(224, 6)
        Me.TextBoxSearch.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxSearch.TabIndex = 13
        Me.TextBoxSearch.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 4)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(224, 23)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Search Item"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBoxWithFines
        '
        Me.CheckBoxWithFines.AutoSize = True
        Me.CheckBoxWithFines.Checked = True
        Me.CheckBoxWithFines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWithFines.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBoxWithFines.Location = New System.Drawing.Point(86, 30)
        Me.CheckBoxWithFines.Name = "CheckBoxWithFines"
        Me.CheckBoxWithFines.Size = New System.Drawing.Size(135, 17)
        Me.CheckBoxWithFines.TabIndex = 15
        Me.CheckBoxWithFines.TabStop = False
        Me.CheckBoxWithFines.Text = "With Service fee/Fines"
        Me.CheckBoxWithFines.UseVisualStyleBackColor = True
        '
        'BindingNavigator_TranDet
        '
        Me.BindingNavigator_TranDet.AddNewItem = Nothing
        Me.BindingNavigator_TranDet.AutoSize = False
        Me.BindingNavigator_TranDet.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_TranDet.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator_TranDet.DeleteItem = Nothing
        Me.BindingNavigator_TranDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator_TranDet.GripMargin = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_TranDet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonLoan, Me.ToolStripButtonAccount, Me.ToolStripButtonGL, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.ToolStripButtonTrandetDelete, Me.ToolStripButtonItemExplanation, Me.ToolStripButtonEditGL, Me.ToolStripButtonAddTranDet})
        Me.BindingNavigator_TranDet.Location = New System.Drawing.Point(0, 224)
        Me.BindingNavigator_TranDet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 15)
        Me.BindingNavigator_TranDet.MoveFirstItem = Nothing
        Me.BindingNavigator_TranDet.MoveLastItem = Nothing
        Me.BindingNavigator_TranDet.MoveNextItem = Nothing
        Me.BindingNavigator_TranDet.MovePreviousItem = Nothing
        Me.BindingNavigator_TranDet.Name = "BindingNavigator_TranDet"
        Me.BindingNavigator_TranDet.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator_TranDet.Size = New System.Drawing.Size(940, 21)
        Me.BindingNavigator_TranDet.TabIndex = 1
        Me.BindingNavigator_TranDet.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 18)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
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
        Me.ToolStripButtonLoan.Size = New System.Drawing.Size(120, 18)
        Me.ToolStripButtonLoan.Text = "Loan Payment-F10"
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
        Me.ToolStripButtonAccount.Size = New System.Drawing.Size(66, 18)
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
        Me.ToolStripButtonGL.Size = New System.Drawing.Size(35, 18)
        Me.ToolStripButtonGL.Text = "GL"
        Me.ToolStripButtonGL.ToolTipText = "Select a GL account (Cash, Cash in Bank..)"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(42, 18)
        Me.ToolStripButton1.Text = "Client"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 21)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'ToolStripButtonTrandetDelete
        '
        Me.ToolStripButtonTrandetDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTrandetDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTrandetDelete.Image = CType(resources.GetObject("ToolStripButtonTrandetDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonTrandetDelete.Name = "ToolStripButtonTrandetDelete"
        Me.ToolStripButtonTrandetDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTrandetDelete.Size = New System.Drawing.Size(23, 18)
        Me.ToolStripButtonTrandetDelete.Text = "Delete"
        Me.ToolStripButtonTrandetDelete.ToolTipText = "Delete an item"
        '
        'ToolStripButtonItemExplanation
        '
        Me.ToolStripButtonItemExplanation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonItemExplanation.Image = CType(resources.GetObject("ToolStripButtonItemExplanation.Image"), System.Drawing.Image)
        Me.ToolStripButtonItemExplanation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonItemExplanation.Name = "ToolStripButtonItemExplanation"
        Me.ToolStripButtonItemExplanation.Size = New System.Drawing.Size(123, 18)
        Me.ToolStripButtonItemExplanation.Text = "F3 - Item Explanation"
        '
        'ToolStripButtonEditGL
        '
        Me.ToolStripButtonEditGL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonEditGL.Image = CType(resources.GetObject("ToolStripButtonEditGL.Image"), System.Drawing.Image)
        Me.ToolStripButtonEditGL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonEditGL.Name = "ToolStripButtonEditGL"
        Me.ToolStripButtonEditGL.Size = New System.Drawing.Size(48, 18)
        Me.ToolStripButtonEditGL.Text = "Edit GL"
        '
        'ToolStripButtonAddTranDet
        '
        Me.ToolStripButtonAddTranDet.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAddTranDet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddTranDet.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButtonAddTranDet.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButtonAddTranDet.Image = CType(resources.GetObject("ToolStripButtonAddTranDet.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddTranDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddTranDet.Name = "ToolStripButtonAddTranDet"
        Me.ToolStripButtonAddTranDet.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.ToolStripButtonAddTranDet.Size = New System.Drawing.Size(81, 18)
        Me.ToolStripButtonAddTranDet.Text = "Add Item F12"
        Me.ToolStripButtonAddTranDet.ToolTipText = "Add a payment item"
        '
        'TableLayoutPanelCheck
        '
        Me.TableLayoutPanelCheck.AutoSize = True
        Me.TableLayoutPanelCheck.ColumnCount = 1
        Me.TableLayoutPanelCheck.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCheck.Controls.Add(Me.BindingNavigator_Check, 0, 0)
        Me.TableLayoutPanelCheck.Controls.Add(Me.dgvCheck, 0, 1)
        Me.TableLayoutPanelCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCheck.Location = New System.Drawing.Point(0, 356)
        Me.TableLayoutPanelCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCheck.Name = "TableLayoutPanelCheck"
        Me.TableLayoutPanelCheck.RowCount = 2
        Me.TableLayoutPanelCheck.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCheck.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCheck.Size = New System.Drawing.Size(940, 98)
        Me.TableLayoutPanelCheck.TabIndex = 4
        '
        'BindingNavigator_Check
        '
        Me.BindingNavigator_Check.AddNewItem = Nothing
        Me.BindingNavigator_Check.AutoSize = False
        Me.BindingNavigator_Check.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_Check.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigator_Check.DeleteItem = Nothing
        Me.BindingNavigator_Check.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator_Check.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_Check.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonAddCheck, Me.ToolStripButtonBankCheck, Me.ToolStripButtonBankBranchCheck, Me.ToolStripSeparator2, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.ToolStripButtonCheckDelete})
        Me.BindingNavigator_Check.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator_Check.MoveFirstItem = Nothing
        Me.BindingNavigator_Check.MoveLastItem = Nothing
        Me.BindingNavigator_Check.MoveNextItem = Nothing
        Me.BindingNavigator_Check.MovePreviousItem = Nothing
        Me.BindingNavigator_Check.Name = "BindingNavigator_Check"
        Me.BindingNavigator_Check.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_Check.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigator_Check.Size = New System.Drawing.Size(940, 28)
        Me.BindingNavigator_Check.TabIndex = 1
        Me.BindingNavigator_Check.Text = "BindingNavigator2"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 25)
        Me.BindingNavigatorCountItem1.Text = "of {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Total number of items"
        '
        'ToolStripButtonAddCheck
        '
        Me.ToolStripButtonAddCheck.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAddCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddCheck.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonAddCheck.Image = CType(resources.GetObject("ToolStripButtonAddCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddCheck.Name = "ToolStripButtonAddCheck"
        Me.ToolStripButtonAddCheck.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripButtonAddCheck.Size = New System.Drawing.Size(69, 25)
        Me.ToolStripButtonAddCheck.Text = "Add Check"
        Me.ToolStripButtonAddCheck.ToolTipText = "Add check item "
        '
        'ToolStripButtonBankCheck
        '
        Me.ToolStripButtonBankCheck.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonBankCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonBankCheck.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonBankCheck.Image = CType(resources.GetObject("ToolStripButtonBankCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonBankCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBankCheck.Name = "ToolStripButtonBankCheck"
        Me.ToolStripButtonBankCheck.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonBankCheck.Size = New System.Drawing.Size(47, 25)
        Me.ToolStripButtonBankCheck.Text = "Bank"
        Me.ToolStripButtonBankCheck.ToolTipText = "Select a bank"
        '
        'ToolStripButtonBankBranchCheck
        '
        Me.ToolStripButtonBankBranchCheck.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonBankBranchCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonBankBranchCheck.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonBankBranchCheck.Image = CType(resources.GetObject("ToolStripButtonBankBranchCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonBankBranchCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBankBranchCheck.Name = "ToolStripButtonBankBranchCheck"
        Me.ToolStripButtonBankBranchCheck.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripButtonBankBranchCheck.Size = New System.Drawing.Size(58, 25)
        Me.ToolStripButtonBankBranchCheck.Text = "Branch"
        Me.ToolStripButtonBankBranchCheck.ToolTipText = "Select a bank branch"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BindingNavigatorPositionItem1.ToolTipText = "Current position"
        '
        'ToolStripButtonCheckDelete
        '
        Me.ToolStripButtonCheckDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonCheckDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonCheckDelete.Image = CType(resources.GetObject("ToolStripButtonCheckDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonCheckDelete.Name = "ToolStripButtonCheckDelete"
        Me.ToolStripButtonCheckDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonCheckDelete.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButtonCheckDelete.Text = "Delete"
        Me.ToolStripButtonCheckDelete.ToolTipText = "Delete a check"
        '
        'dgvCheck
        '
        Me.dgvCheck.AllowUserToAddRows = False
        Me.dgvCheck.AllowUserToDeleteRows = False
        Me.dgvCheck.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCheck.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCheck.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCheck.Location = New System.Drawing.Point(0, 28)
        Me.dgvCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvCheck.Name = "dgvCheck"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCheck.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvCheck.Size = New System.Drawing.Size(940, 70)
        Me.dgvCheck.StandardTab = True
        Me.dgvCheck.TabIndex = 11
        Me.dgvCheck.TabStop = False
        '
        'TableLayoutPanelExplanation
        '
        Me.TableLayoutPanelExplanation.AutoSize = True
        Me.TableLayoutPanelExplanation.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelExplanation.ColumnCount = 2
        Me.TableLayoutPanelExplanation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelExplanation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelExplanation.Controls.Add(Me.TextBoxExplanation, 0, 0)
        Me.TableLayoutPanelExplanation.Controls.Add(Me.btnAddExp, 1, 0)
        Me.TableLayoutPanelExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelExplanation.Location = New System.Drawing.Point(0, 454)
        Me.TableLayoutPanelExplanation.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelExplanation.Name = "TableLayoutPanelExplanation"
        Me.TableLayoutPanelExplanation.RowCount = 1
        Me.TableLayoutPanelExplanation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelExplanation.Size = New System.Drawing.Size(940, 46)
        Me.TableLayoutPanelExplanation.TabIndex = 7
        '
        'TextBoxExplanation
        '
        Me.TextBoxExplanation.BackColor = System.Drawing.Color.White
        Me.TextBoxExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxExplanation.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxExplanation.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxExplanation.MaxLength = 300
        Me.TextBoxExplanation.Multiline = True
        Me.TextBoxExplanation.Name = "TextBoxExplanation"
        Me.TextBoxExplanation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxExplanation.Size = New System.Drawing.Size(839, 46)
        Me.TextBoxExplanation.TabIndex = 11
        Me.TextBoxExplanation.TabStop = False
        '
        'btnAddExp
        '
        Me.btnAddExp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddExp.ForeColor = System.Drawing.Color.Black
        Me.btnAddExp.Location = New System.Drawing.Point(842, 3)
        Me.btnAddExp.Name = "btnAddExp"
        Me.btnAddExp.Size = New System.Drawing.Size(95, 40)
        Me.btnAddExp.TabIndex = 3
        Me.btnAddExp.TabStop = False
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
        Me.BindingNavigator_Tran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.ToolStripLabel4, Me.ToolStripButtonTranDelete, Me.ToolStripButtonF1Help, Me.ToolStripButtonHotKeys})
        Me.BindingNavigator_Tran.Location = New System.Drawing.Point(0, 500)
        Me.BindingNavigator_Tran.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigator_Tran.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigator_Tran.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigator_Tran.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigator_Tran.Name = "BindingNavigator_Tran"
        Me.BindingNavigator_Tran.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_Tran.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigator_Tran.Size = New System.Drawing.Size(940, 25)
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
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel4.Text = "Document"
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
        'ToolStripButtonF1Help
        '
        Me.ToolStripButtonF1Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonF1Help.Image = CType(resources.GetObject("ToolStripButtonF1Help.Image"), System.Drawing.Image)
        Me.ToolStripButtonF1Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonF1Help.Name = "ToolStripButtonF1Help"
        Me.ToolStripButtonF1Help.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButtonF1Help.Text = "F1 Help"
        Me.ToolStripButtonF1Help.Visible = False
        '
        'ToolStripButtonHotKeys
        '
        Me.ToolStripButtonHotKeys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonHotKeys.Image = CType(resources.GetObject("ToolStripButtonHotKeys.Image"), System.Drawing.Image)
        Me.ToolStripButtonHotKeys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHotKeys.Name = "ToolStripButtonHotKeys"
        Me.ToolStripButtonHotKeys.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripButtonHotKeys.Text = "Alt+F2 Short-Cut Keys"
        Me.ToolStripButtonHotKeys.Visible = False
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle7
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
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "check_number"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Chk Number"
        Me.DataGridViewTextBoxColumn15.MaxInputLength = 16
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "check_date"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "d"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn16.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Visible = False
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "check_amount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn17.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn17.MaxInputLength = 14
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "bankname"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Bank"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "branch"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Branch"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Payor"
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
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "check_type"
        Me.DataGridViewTextBoxColumn22.HeaderText = "Type"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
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
        'frmTranCashCollection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTranCashCollection"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cash Collection"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelButtons.ResumeLayout(False)
        Me.TableLayoutPanelButtons.PerformLayout()
        Me.TableLayoutPanelTran.ResumeLayout(False)
        Me.TableLayoutPanelTran.PerformLayout()
        Me.TableLayoutPanelTrandet.ResumeLayout(False)
        Me.TableLayoutPanelTrandet.PerformLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelTotals.ResumeLayout(False)
        Me.TableLayoutPanelTotals.PerformLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_TranDet.ResumeLayout(False)
        Me.BindingNavigator_TranDet.PerformLayout()
        Me.TableLayoutPanelCheck.ResumeLayout(False)
        CType(Me.BindingNavigator_Check, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_Check.ResumeLayout(False)
        Me.BindingNavigator_Check.PerformLayout()
        CType(Me.dgvCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelExplanation.ResumeLayout(False)
        Me.TableLayoutPanelExplanation.PerformLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_Tran.ResumeLayout(False)
        Me.BindingNavigator_Tran.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
