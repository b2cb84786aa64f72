Partial Class frmTranCashCollection2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTranCashCollection2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanelButtons = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnRefreshData = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.ButtonChangeCollector = New System.Windows.Forms.Button
        Me.ButtonCOHDebit = New System.Windows.Forms.Button
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.ButtonPrintDoc = New System.Windows.Forms.Button
        Me.ButtonCustomPrint = New System.Windows.Forms.Button
        Me.ButtonCollectorSetting = New System.Windows.Forms.Button
        Me.ButtonStartingNumber = New System.Windows.Forms.Button
        Me.TextBoxCollectorSetting = New System.Windows.Forms.TextBox
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanelTran = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxUser = New System.Windows.Forms.TextBox
        Me.TextBoxCollector = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBoxDocNum = New System.Windows.Forms.TextBox
        Me.TextBoxDocType = New System.Windows.Forms.TextBox
        Me.DateTimePickerDocDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.TextBoxDocNumID = New System.Windows.Forms.TextBox
        Me.CheckBoxCancelled = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanelTrandet = New System.Windows.Forms.TableLayoutPanel
        Me.dgvTranDet = New System.Windows.Forms.DataGridView
        Me.doc_num_loan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.doc_num_ar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.check_in = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idtrandet = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idtran1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idcheck = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idloan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanelTotals = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox
        Me.TextBoxTotalCredit = New System.Windows.Forms.TextBox
        Me.TextBoxTotalCash = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxTotalAmount = New System.Windows.Forms.TextBox
        Me.TextBoxTotalCheck = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBoxOtherCash = New System.Windows.Forms.ComboBox
        Me.CheckBoxSelectOtherCash = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxTotalCollection = New System.Windows.Forms.TextBox
        Me.TextBoxSearch = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.BindingNavigator_TranDet = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButtonAddTranDet = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonLoan = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonAccount = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonGL = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripButtonTrandetDelete = New System.Windows.Forms.ToolStripButton
        Me.TableLayoutPanelCheck = New System.Windows.Forms.TableLayoutPanel
        Me.BindingNavigator_Check = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButtonAddCheck = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonBankCheck = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonBankBranchCheck = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripButtonCheckDelete = New System.Windows.Forms.ToolStripButton
        Me.dgvCheck = New System.Windows.Forms.DataGridView
        Me.TableLayoutPanelExplanation = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxExplanation = New System.Windows.Forms.TextBox
        Me.btnAddExp = New System.Windows.Forms.Button
        Me.BindingNavigator_Tran = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButtonTranDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonF1Help = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonHotKeys = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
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
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStripButtonItemExplanation = New System.Windows.Forms.ToolStripButton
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
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelButtons, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTran, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTrandet, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelCheck, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelExplanation, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator_Tran, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 612)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanelButtons
        '
        Me.TableLayoutPanelButtons.AutoSize = True
        Me.TableLayoutPanelButtons.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelButtons.ColumnCount = 13
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnClose, 11, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnRefreshData, 10, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnSave, 8, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonChangeCollector, 3, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonCOHDebit, 3, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonSearch, 11, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonPrintDoc, 2, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonCustomPrint, 2, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonCollectorSetting, 4, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonStartingNumber, 4, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.TextBoxCollectorSetting, 5, 2)
        Me.TableLayoutPanelButtons.Controls.Add(Me.TextBoxStartingNumber, 5, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnAdd, 7, 1)
        Me.TableLayoutPanelButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelButtons.Location = New System.Drawing.Point(0, 535)
        Me.TableLayoutPanelButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelButtons.Name = "TableLayoutPanelButtons"
        Me.TableLayoutPanelButtons.RowCount = 4
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelButtons.Size = New System.Drawing.Size(884, 77)
        Me.TableLayoutPanelButtons.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(781, 44)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 25)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRefreshData
        '
        Me.btnRefreshData.Location = New System.Drawing.Point(695, 44)
        Me.btnRefreshData.Name = "btnRefreshData"
        Me.btnRefreshData.Size = New System.Drawing.Size(80, 25)
        Me.btnRefreshData.TabIndex = 1
        Me.btnRefreshData.TabStop = False
        Me.btnRefreshData.Text = "Refresh"
        Me.btnRefreshData.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(609, 44)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ButtonChangeCollector
        '
        Me.ButtonChangeCollector.Location = New System.Drawing.Point(183, 13)
        Me.ButtonChangeCollector.Name = "ButtonChangeCollector"
        Me.ButtonChangeCollector.Size = New System.Drawing.Size(100, 25)
        Me.ButtonChangeCollector.TabIndex = 32
        Me.ButtonChangeCollector.TabStop = False
        Me.ButtonChangeCollector.Text = "Change Collector"
        Me.ButtonChangeCollector.UseVisualStyleBackColor = True
        '
        'ButtonCOHDebit
        '
        Me.ButtonCOHDebit.Location = New System.Drawing.Point(183, 44)
        Me.ButtonCOHDebit.Name = "ButtonCOHDebit"
        Me.ButtonCOHDebit.Size = New System.Drawing.Size(100, 25)
        Me.ButtonCOHDebit.TabIndex = 33
        Me.ButtonCOHDebit.TabStop = False
        Me.ButtonCOHDebit.Text = "COH-Default"
        Me.ButtonCOHDebit.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(781, 13)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(80, 25)
        Me.ButtonSearch.TabIndex = 35
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonPrintDoc
        '
        Me.ButtonPrintDoc.Location = New System.Drawing.Point(62, 44)
        Me.ButtonPrintDoc.Name = "ButtonPrintDoc"
        Me.ButtonPrintDoc.Size = New System.Drawing.Size(115, 25)
        Me.ButtonPrintDoc.TabIndex = 29
        Me.ButtonPrintDoc.TabStop = False
        Me.ButtonPrintDoc.Text = "Print Doc (Old)"
        Me.ButtonPrintDoc.UseVisualStyleBackColor = True
        '
        'ButtonCustomPrint
        '
        Me.ButtonCustomPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ButtonCustomPrint.Location = New System.Drawing.Point(62, 13)
        Me.ButtonCustomPrint.Name = "ButtonCustomPrint"
        Me.ButtonCustomPrint.Size = New System.Drawing.Size(115, 25)
        Me.ButtonCustomPrint.TabIndex = 36
        Me.ButtonCustomPrint.Text = "Custom Print - F8"
        Me.ButtonCustomPrint.UseVisualStyleBackColor = True
        '
        'ButtonCollectorSetting
        '
        Me.ButtonCollectorSetting.Location = New System.Drawing.Point(289, 44)
        Me.ButtonCollectorSetting.Name = "ButtonCollectorSetting"
        Me.ButtonCollectorSetting.Size = New System.Drawing.Size(100, 25)
        Me.ButtonCollectorSetting.TabIndex = 30
        Me.ButtonCollectorSetting.TabStop = False
        Me.ButtonCollectorSetting.Text = "Collector Setting"
        Me.ButtonCollectorSetting.UseVisualStyleBackColor = True
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(289, 13)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(100, 25)
        Me.ButtonStartingNumber.TabIndex = 27
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "Starting Number"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'TextBoxCollectorSetting
        '
        Me.TextBoxCollectorSetting.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelButtons.SetColumnSpan(Me.TextBoxCollectorSetting, 3)
        Me.TextBoxCollectorSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCollectorSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCollectorSetting.Location = New System.Drawing.Point(395, 44)
        Me.TextBoxCollectorSetting.Name = "TextBoxCollectorSetting"
        Me.TextBoxCollectorSetting.ReadOnly = True
        Me.TextBoxCollectorSetting.Size = New System.Drawing.Size(208, 20)
        Me.TextBoxCollectorSetting.TabIndex = 31
        Me.TextBoxCollectorSetting.TabStop = False
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.BackColor = System.Drawing.Color.White
        Me.TextBoxStartingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(395, 13)
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.ReadOnly = True
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxStartingNumber.TabIndex = 28
        Me.TextBoxStartingNumber.TabStop = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(503, 13)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(100, 25)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "Add New +"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(884, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Cash Collection - 2"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelTran
        '
        Me.TableLayoutPanelTran.AutoSize = True
        Me.TableLayoutPanelTran.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTran.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanelTran.ColumnCount = 6
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTran.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxUser, 1, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxCollector, 1, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNum, 5, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocType, 4, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.DateTimePickerDocDate, 5, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label4, 4, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxPosted, 3, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.lblStatus, 2, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDocNumID, 2, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxCancelled, 3, 1)
        Me.TableLayoutPanelTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTran.Location = New System.Drawing.Point(6, 25)
        Me.TableLayoutPanelTran.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.TableLayoutPanelTran.Name = "TableLayoutPanelTran"
        Me.TableLayoutPanelTran.RowCount = 2
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTran.Size = New System.Drawing.Size(872, 63)
        Me.TableLayoutPanelTran.TabIndex = 2
        '
        'TextBoxUser
        '
        Me.TextBoxUser.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxUser.Location = New System.Drawing.Point(71, 38)
        Me.TextBoxUser.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.ReadOnly = True
        Me.TextBoxUser.Size = New System.Drawing.Size(121, 13)
        Me.TextBoxUser.TabIndex = 16
        Me.TextBoxUser.TabStop = False
        '
        'TextBoxCollector
        '
        Me.TextBoxCollector.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxCollector.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCollector.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCollector.Location = New System.Drawing.Point(71, 7)
        Me.TextBoxCollector.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxCollector.Name = "TextBoxCollector"
        Me.TextBoxCollector.ReadOnly = True
        Me.TextBoxCollector.Size = New System.Drawing.Size(121, 13)
        Me.TextBoxCollector.TabIndex = 22
        Me.TextBoxCollector.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(5, 38)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 6, 3, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Created by"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(5, 7)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Collector"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxDocNum
        '
        Me.TextBoxDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNum.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TextBoxDocNum.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxDocNum.Location = New System.Drawing.Point(717, 4)
        Me.TextBoxDocNum.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextBoxDocNum.Name = "TextBoxDocNum"
        Me.TextBoxDocNum.ReadOnly = True
        Me.TextBoxDocNum.Size = New System.Drawing.Size(150, 24)
        Me.TextBoxDocNum.TabIndex = 3
        Me.TextBoxDocNum.TabStop = False
        Me.TextBoxDocNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxDocType
        '
        Me.TextBoxDocType.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxDocType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocType.Location = New System.Drawing.Point(657, 7)
        Me.TextBoxDocType.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxDocType.Name = "TextBoxDocType"
        Me.TextBoxDocType.ReadOnly = True
        Me.TextBoxDocType.Size = New System.Drawing.Size(40, 13)
        Me.TextBoxDocType.TabIndex = 17
        Me.TextBoxDocType.TabStop = False
        Me.TextBoxDocType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CalendarFont = New System.Drawing.Font("Tahoma", 10.0!)
        Me.DateTimePickerDocDate.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(717, 35)
        Me.DateTimePickerDocDate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(150, 24)
        Me.DateTimePickerDocDate.TabIndex = 24
        Me.DateTimePickerDocDate.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(657, 38)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Date F11"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.AutoSize = True
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxPosted.Location = New System.Drawing.Point(554, 7)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxPosted.TabIndex = 15
        Me.CheckBoxPosted.TabStop = False
        Me.CheckBoxPosted.Text = "Posted (F5)"
        Me.CheckBoxPosted.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxPosted.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(483, 7)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 6, 3, 6)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblStatus.TabIndex = 26
        Me.lblStatus.Text = "Ready"
        '
        'TextBoxDocNumID
        '
        Me.TextBoxDocNumID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxDocNumID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocNumID.Location = New System.Drawing.Point(482, 35)
        Me.TextBoxDocNumID.Name = "TextBoxDocNumID"
        Me.TextBoxDocNumID.ReadOnly = True
        Me.TextBoxDocNumID.Size = New System.Drawing.Size(64, 13)
        Me.TextBoxDocNumID.TabIndex = 25
        Me.TextBoxDocNumID.TabStop = False
        '
        'CheckBoxCancelled
        '
        Me.CheckBoxCancelled.AutoCheck = False
        Me.CheckBoxCancelled.AutoSize = True
        Me.CheckBoxCancelled.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCancelled.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(554, 38)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(94, 17)
        Me.CheckBoxCancelled.TabIndex = 14
        Me.CheckBoxCancelled.TabStop = False
        Me.CheckBoxCancelled.Text = "Cancelled (F6)"
        Me.CheckBoxCancelled.UseVisualStyleBackColor = False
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
        Me.TableLayoutPanelTrandet.Location = New System.Drawing.Point(0, 88)
        Me.TableLayoutPanelTrandet.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTrandet.Name = "TableLayoutPanelTrandet"
        Me.TableLayoutPanelTrandet.RowCount = 3
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 148.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanelTrandet.Size = New System.Drawing.Size(884, 257)
        Me.TableLayoutPanelTrandet.TabIndex = 3
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.check_in, Me.idtrandet, Me.idtran1, Me.idgl4, Me.idclient, Me.idcheck, Me.idloan, Me.idaccount_register})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTranDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTranDet.Location = New System.Drawing.Point(0, 0)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvTranDet.Size = New System.Drawing.Size(884, 148)
        Me.dgvTranDet.StandardTab = True
        Me.dgvTranDet.TabIndex = 0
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
        Me.client_code.Width = 70
        '
        'account_name
        '
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        Me.account_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account_name.Width = 150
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
        Me.TableLayoutPanelTotals.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTotals.ColumnCount = 15
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label3, 9, 0)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalDebit, 10, 0)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCredit, 13, 0)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCash, 5, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label1, 3, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalAmount, 5, 0)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCheck, 5, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label6, 3, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.ComboBoxOtherCash, 1, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.CheckBoxSelectOtherCash, 1, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label5, 10, 1)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxTotalCollection, 10, 2)
        Me.TableLayoutPanelTotals.Controls.Add(Me.TextBoxSearch, 1, 0)
        Me.TableLayoutPanelTotals.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanelTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTotals.Location = New System.Drawing.Point(6, 152)
        Me.TableLayoutPanelTotals.Margin = New System.Windows.Forms.Padding(6, 4, 6, 4)
        Me.TableLayoutPanelTotals.Name = "TableLayoutPanelTotals"
        Me.TableLayoutPanelTotals.RowCount = 3
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTotals.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelTotals.Size = New System.Drawing.Size(872, 76)
        Me.TableLayoutPanelTotals.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(596, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Totals"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(635, 0)
        Me.TextBoxTotalDebit.Margin = New System.Windows.Forms.Padding(0)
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
        Me.TextBoxTotalCredit.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(747, 0)
        Me.TextBoxTotalCredit.Margin = New System.Windows.Forms.Padding(0)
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
        Me.TextBoxTotalCash.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBoxTotalCash.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalCash.Location = New System.Drawing.Point(464, 28)
        Me.TextBoxTotalCash.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalCash.Name = "TextBoxTotalCash"
        Me.TextBoxTotalCash.ReadOnly = True
        Me.TextBoxTotalCash.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTotalCash.TabIndex = 5
        Me.TextBoxTotalCash.TabStop = False
        Me.TextBoxTotalCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(391, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Total Cash"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTotalAmount
        '
        Me.TextBoxTotalAmount.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalAmount.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBoxTotalAmount.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalAmount.Location = New System.Drawing.Point(464, 0)
        Me.TextBoxTotalAmount.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalAmount.Name = "TextBoxTotalAmount"
        Me.TextBoxTotalAmount.ReadOnly = True
        Me.TextBoxTotalAmount.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTotalAmount.TabIndex = 7
        Me.TextBoxTotalAmount.TabStop = False
        Me.TextBoxTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalCheck
        '
        Me.TextBoxTotalCheck.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCheck.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TextBoxTotalCheck.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalCheck.Location = New System.Drawing.Point(464, 51)
        Me.TextBoxTotalCheck.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalCheck.Name = "TextBoxTotalCheck"
        Me.TextBoxTotalCheck.ReadOnly = True
        Me.TextBoxTotalCheck.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxTotalCheck.TabIndex = 8
        Me.TextBoxTotalCheck.TabStop = False
        Me.TextBoxTotalCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(391, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Total Amount"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(391, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Total Check"
        '
        'ComboBoxOtherCash
        '
        Me.ComboBoxOtherCash.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOtherCash.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxOtherCash.FormattingEnabled = True
        Me.ComboBoxOtherCash.Location = New System.Drawing.Point(141, 52)
        Me.ComboBoxOtherCash.Name = "ComboBoxOtherCash"
        Me.ComboBoxOtherCash.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxOtherCash.TabIndex = 11
        '
        'CheckBoxSelectOtherCash
        '
        Me.CheckBoxSelectOtherCash.AutoSize = True
        Me.CheckBoxSelectOtherCash.Checked = True
        Me.CheckBoxSelectOtherCash.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSelectOtherCash.Location = New System.Drawing.Point(141, 29)
        Me.CheckBoxSelectOtherCash.Name = "CheckBoxSelectOtherCash"
        Me.CheckBoxSelectOtherCash.Size = New System.Drawing.Size(112, 17)
        Me.CheckBoxSelectOtherCash.TabIndex = 12
        Me.CheckBoxSelectOtherCash.TabStop = False
        Me.CheckBoxSelectOtherCash.Text = "Select Other Cash"
        Me.CheckBoxSelectOtherCash.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(638, 26)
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
        Me.TextBoxTotalCollection.Location = New System.Drawing.Point(635, 49)
        Me.TextBoxTotalCollection.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalCollection.Name = "TextBoxTotalCollection"
        Me.TextBoxTotalCollection.ReadOnly = True
        Me.TextBoxTotalCollection.Size = New System.Drawing.Size(83, 20)
        Me.TextBoxTotalCollection.TabIndex = 4
        Me.TextBoxTotalCollection.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxTotalCollection.Visible = False
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Location = New System.Drawing.Point(141, 3)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(220, 20)
        Me.TextBoxSearch.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 26)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Search Item"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BindingNavigator_TranDet
        '
        Me.BindingNavigator_TranDet.AddNewItem = Nothing
        Me.BindingNavigator_TranDet.AutoSize = False
        Me.BindingNavigator_TranDet.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_TranDet.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator_TranDet.DeleteItem = Nothing
        Me.BindingNavigator_TranDet.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator_TranDet.GripMargin = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_TranDet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripButtonLoan, Me.ToolStripButtonAccount, Me.ToolStripButtonGL, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.ToolStripButtonTrandetDelete, Me.ToolStripButtonItemExplanation, Me.ToolStripButtonAddTranDet})
        Me.BindingNavigator_TranDet.Location = New System.Drawing.Point(6, 232)
        Me.BindingNavigator_TranDet.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigator_TranDet.MoveFirstItem = Nothing
        Me.BindingNavigator_TranDet.MoveLastItem = Nothing
        Me.BindingNavigator_TranDet.MoveNextItem = Nothing
        Me.BindingNavigator_TranDet.MovePreviousItem = Nothing
        Me.BindingNavigator_TranDet.Name = "BindingNavigator_TranDet"
        Me.BindingNavigator_TranDet.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator_TranDet.Size = New System.Drawing.Size(772, 28)
        Me.BindingNavigator_TranDet.TabIndex = 1
        Me.BindingNavigator_TranDet.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 25)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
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
        Me.ToolStripButtonAddTranDet.Size = New System.Drawing.Size(81, 25)
        Me.ToolStripButtonAddTranDet.Text = "Add Item F12"
        Me.ToolStripButtonAddTranDet.ToolTipText = "Add a payment item"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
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
        Me.ToolStripButtonLoan.Size = New System.Drawing.Size(120, 25)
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
        Me.ToolStripButtonAccount.Size = New System.Drawing.Size(66, 25)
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
        Me.ToolStripButtonGL.Size = New System.Drawing.Size(35, 25)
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
        Me.ToolStripButton1.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripButton1.Text = "Client"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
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
        Me.ToolStripButtonTrandetDelete.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButtonTrandetDelete.Text = "Delete"
        Me.ToolStripButtonTrandetDelete.ToolTipText = "Delete an item"
        '
        'TableLayoutPanelCheck
        '
        Me.TableLayoutPanelCheck.AutoSize = True
        Me.TableLayoutPanelCheck.ColumnCount = 1
        Me.TableLayoutPanelCheck.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCheck.Controls.Add(Me.BindingNavigator_Check, 0, 0)
        Me.TableLayoutPanelCheck.Controls.Add(Me.dgvCheck, 0, 1)
        Me.TableLayoutPanelCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCheck.Location = New System.Drawing.Point(0, 362)
        Me.TableLayoutPanelCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCheck.Name = "TableLayoutPanelCheck"
        Me.TableLayoutPanelCheck.RowCount = 2
        Me.TableLayoutPanelCheck.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelCheck.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelCheck.Size = New System.Drawing.Size(884, 108)
        Me.TableLayoutPanelCheck.TabIndex = 4
        '
        'BindingNavigator_Check
        '
        Me.BindingNavigator_Check.AddNewItem = Nothing
        Me.BindingNavigator_Check.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_Check.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigator_Check.DeleteItem = Nothing
        Me.BindingNavigator_Check.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator_Check.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_Check.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripButtonAddCheck, Me.ToolStripButtonBankCheck, Me.ToolStripButtonBankBranchCheck, Me.ToolStripSeparator2, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.ToolStripButtonCheckDelete})
        Me.BindingNavigator_Check.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator_Check.MoveFirstItem = Nothing
        Me.BindingNavigator_Check.MoveLastItem = Nothing
        Me.BindingNavigator_Check.MoveNextItem = Nothing
        Me.BindingNavigator_Check.MovePreviousItem = Nothing
        Me.BindingNavigator_Check.Name = "BindingNavigator_Check"
        Me.BindingNavigator_Check.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_Check.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigator_Check.Size = New System.Drawing.Size(884, 28)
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
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(154, 25)
        Me.ToolStripLabel2.Text = "Check Payment ( CTRL+K )"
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
        Me.dgvCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCheck.Location = New System.Drawing.Point(0, 28)
        Me.dgvCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvCheck.Name = "dgvCheck"
        Me.dgvCheck.Size = New System.Drawing.Size(884, 80)
        Me.dgvCheck.StandardTab = True
        Me.dgvCheck.TabIndex = 0
        '
        'TableLayoutPanelExplanation
        '
        Me.TableLayoutPanelExplanation.AutoSize = True
        Me.TableLayoutPanelExplanation.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelExplanation.ColumnCount = 2
        Me.TableLayoutPanelExplanation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelExplanation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelExplanation.Controls.Add(Me.TextBoxExplanation, 0, 0)
        Me.TableLayoutPanelExplanation.Controls.Add(Me.btnAddExp, 1, 0)
        Me.TableLayoutPanelExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelExplanation.Location = New System.Drawing.Point(0, 470)
        Me.TableLayoutPanelExplanation.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelExplanation.Name = "TableLayoutPanelExplanation"
        Me.TableLayoutPanelExplanation.RowCount = 1
        Me.TableLayoutPanelExplanation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelExplanation.Size = New System.Drawing.Size(884, 40)
        Me.TableLayoutPanelExplanation.TabIndex = 7
        Me.TableLayoutPanelExplanation.TabStop = True
        '
        'TextBoxExplanation
        '
        Me.TextBoxExplanation.BackColor = System.Drawing.Color.White
        Me.TextBoxExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxExplanation.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxExplanation.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxExplanation.MaxLength = 300
        Me.TextBoxExplanation.Multiline = True
        Me.TextBoxExplanation.Name = "TextBoxExplanation"
        Me.TextBoxExplanation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxExplanation.Size = New System.Drawing.Size(783, 40)
        Me.TextBoxExplanation.TabIndex = 6
        '
        'btnAddExp
        '
        Me.btnAddExp.ForeColor = System.Drawing.Color.Black
        Me.btnAddExp.Location = New System.Drawing.Point(786, 3)
        Me.btnAddExp.Name = "btnAddExp"
        Me.btnAddExp.Size = New System.Drawing.Size(95, 23)
        Me.btnAddExp.TabIndex = 2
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
        Me.BindingNavigator_Tran.Location = New System.Drawing.Point(0, 510)
        Me.BindingNavigator_Tran.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigator_Tran.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigator_Tran.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigator_Tran.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigator_Tran.Name = "BindingNavigator_Tran"
        Me.BindingNavigator_Tran.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_Tran.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigator_Tran.Size = New System.Drawing.Size(884, 25)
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
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(6, 350)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(6, 5, 6, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(872, 2)
        Me.Panel1.TabIndex = 8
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "d"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle7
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
        'ToolStripButtonItemExplanation
        '
        Me.ToolStripButtonItemExplanation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonItemExplanation.Image = CType(resources.GetObject("ToolStripButtonItemExplanation.Image"), System.Drawing.Image)
        Me.ToolStripButtonItemExplanation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonItemExplanation.Name = "ToolStripButtonItemExplanation"
        Me.ToolStripButtonItemExplanation.Size = New System.Drawing.Size(122, 25)
        Me.ToolStripButtonItemExplanation.Text = "F3 - Item Explanation"
        '
        'frmTranCashCollection2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 612)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTranCashCollection2"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cash Collection - 2"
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
        Me.TableLayoutPanelCheck.PerformLayout()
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
