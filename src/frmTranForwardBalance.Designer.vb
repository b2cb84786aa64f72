Partial Class frmTranForwardBalance
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ButtonGetLoans = New System.Windows.Forms.Button()
        Me.ButtonImportBalance = New System.Windows.Forms.Button()
        Me.ButtonSearchAccount = New System.Windows.Forms.Button()
        Me.CheckBoxAllClient = New System.Windows.Forms.CheckBox()
        Me.CheckBoxNoServiceFee = New System.Windows.Forms.CheckBox()
        Me.ComboBoxLoanType = New System.Windows.Forms.ComboBox()
        Me.ComboBoxStartingClient = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.RadioButtonByCode = New System.Windows.Forms.RadioButton()
        Me.RadioButtonByName = New System.Windows.Forms.RadioButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBoxSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRefreshData = New System.Windows.Forms.Button()
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonPost = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.ButtonStartingNumber = New System.Windows.Forms.Button()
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
        Me.TextBoxLastUpdate = New System.Windows.Forms.TextBox()
        Me.TextBoxDateCreated = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTotalDebit = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalCredit = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BindingNavigator_TranDet = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonTrandetDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddTranDet = New System.Windows.Forms.ToolStripButton()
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
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelTran.SuspendLayout()
        Me.TableLayoutPanelTrandet.SuspendLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator_TranDet.SuspendLayout()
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
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTran, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelTrandet, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator_Tran, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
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
        Me.TableLayoutPanel2.ColumnCount = 9
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.87843!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.60787!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.84625!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.68653!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.37545!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnRefreshData, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxStartingNumber, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 7, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 6, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPost, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonStartingNumber, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAdd, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonGetLoans, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonImportBalance, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearchAccount, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ProgressBar1, 3, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 525)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(940, 92)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnRefreshData
        '
        Me.btnRefreshData.BackColor = System.Drawing.SystemColors.Control
        Me.btnRefreshData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRefreshData.Location = New System.Drawing.Point(538, 49)
        Me.btnRefreshData.Name = "btnRefreshData"
        Me.btnRefreshData.Size = New System.Drawing.Size(120, 35)
        Me.btnRefreshData.TabIndex = 1
        Me.btnRefreshData.TabStop = False
        Me.btnRefreshData.Text = "Refresh"
        Me.btnRefreshData.UseVisualStyleBackColor = True
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBoxStartingNumber, 2)
        Me.TextBoxStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxStartingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(226, 50)
        Me.TextBoxStartingNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.ReadOnly = True
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(168, 24)
        Me.TextBoxStartingNumber.TabIndex = 28
        Me.TextBoxStartingNumber.TabStop = False
        Me.TextBoxStartingNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(781, 49)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(111, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearch.Location = New System.Drawing.Point(664, 49)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(111, 35)
        Me.ButtonSearch.TabIndex = 30
        Me.ButtonSearch.TabStop = False
        Me.ButtonSearch.Text = "Search /"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        '
        '
        'ButtonPost
        '
        Me.ButtonPost.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPost.ForeColor = System.Drawing.Color.Green
        Me.ButtonPost.Location = New System.Drawing.Point(538, 8)
        Me.ButtonPost.Name = "ButtonPost"
        Me.ButtonPost.Size = New System.Drawing.Size(120, 35)
        Me.ButtonPost.TabIndex = 1
        Me.ButtonPost.Text = "Post"
        Me.ButtonPost.UseVisualStyleBackColor = True
        '
        '
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.Location = New System.Drawing.Point(664, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(111, 35)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ButtonStartingNumber
        '
        Me.ButtonStartingNumber.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonStartingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonStartingNumber.Location = New System.Drawing.Point(401, 8)
        Me.ButtonStartingNumber.Name = "ButtonStartingNumber"
        Me.ButtonStartingNumber.Size = New System.Drawing.Size(131, 35)
        Me.ButtonStartingNumber.TabIndex = 27
        Me.ButtonStartingNumber.TabStop = False
        Me.ButtonStartingNumber.Text = "Starting Num - F2"
        Me.ButtonStartingNumber.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.Location = New System.Drawing.Point(401, 49)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(131, 35)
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
        Me.LabelTitle.Text = "Forward Balance - Loans"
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
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxLastUpdate, 3, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.TextBoxDateCreated, 3, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label5, 2, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxAllClient, 5, 0)
        Me.TableLayoutPanelTran.Controls.Add(Me.CheckBoxNoServiceFee, 5, 1)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanelTran.Controls.Add(Me.ComboBoxStartingClient, 1, 2)
        Me.TableLayoutPanelTran.Controls.Add(Me.RadioButtonByCode, 2, 2)
        Me.TableLayoutPanelTran.Controls.Add(Me.RadioButtonByName, 3, 2)
        Me.TableLayoutPanelTran.Controls.Add(Me.Label8, 4, 2)
        Me.TableLayoutPanelTran.Controls.Add(Me.ComboBoxLoanType, 5, 2)
        Me.TableLayoutPanelTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTran.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanelTran.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.TableLayoutPanelTran.Name = "TableLayoutPanelTran"
        Me.TableLayoutPanelTran.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TableLayoutPanelTran.RowCount = 3
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTran.Size = New System.Drawing.Size(940, 56)
        Me.TableLayoutPanelTran.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(0, 4)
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
        Me.TextBoxUser.Location = New System.Drawing.Point(58, 4)
        Me.TextBoxUser.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.ReadOnly = True
        Me.TextBoxUser.Size = New System.Drawing.Size(251, 13)
        Me.TextBoxUser.TabIndex = 16
        Me.TextBoxUser.TabStop = False
        '
        'TextBoxDocNumID
        '
        Me.TextBoxDocNumID.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNumID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocNumID.ForeColor = System.Drawing.Color.White
        Me.TextBoxDocNumID.Location = New System.Drawing.Point(58, 28)
        Me.TextBoxDocNumID.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxDocNumID.Name = "TextBoxDocNumID"
        Me.TextBoxDocNumID.ReadOnly = True
        Me.TextBoxDocNumID.Size = New System.Drawing.Size(64, 13)
        Me.TextBoxDocNumID.TabIndex = 25
        Me.TextBoxDocNumID.TabStop = False
        '
        'TextBoxDocNum
        '
        Me.TextBoxDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDocNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocNum.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDocNum.Location = New System.Drawing.Point(788, 2)
        Me.TextBoxDocNum.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxDocNum.Name = "TextBoxDocNum"
        Me.TextBoxDocNum.ReadOnly = True
        Me.TextBoxDocNum.Size = New System.Drawing.Size(150, 24)
        Me.TextBoxDocNum.TabIndex = 3
        Me.TextBoxDocNum.TabStop = False
        Me.TextBoxDocNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxDocType
        '
        Me.TextBoxDocType.BackColor = System.Drawing.Color.White
        Me.TextBoxDocType.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDocType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDocType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDocType.ForeColor = System.Drawing.Color.DimGray
        Me.TextBoxDocType.Location = New System.Drawing.Point(756, 2)
        Me.TextBoxDocType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxDocType.Name = "TextBoxDocType"
        Me.TextBoxDocType.ReadOnly = True
        Me.TextBoxDocType.Size = New System.Drawing.Size(30, 13)
        Me.TextBoxDocType.TabIndex = 17
        Me.TextBoxDocType.TabStop = False
        Me.TextBoxDocType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDocDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePickerDocDate.Enabled = False
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(788, 30)
        Me.DateTimePickerDocDate.Margin = New System.Windows.Forms.Padding(2)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(150, 22)
        Me.DateTimePickerDocDate.TabIndex = 24
        Me.DateTimePickerDocDate.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(756, 28)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 26)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "F11"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxPosted.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxPosted.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPosted.Location = New System.Drawing.Point(656, 0)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CheckBoxPosted.Size = New System.Drawing.Size(100, 28)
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
        Me.CheckBoxCancelled.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(656, 28)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(100, 26)
        Me.CheckBoxCancelled.TabIndex = 14
        Me.CheckBoxCancelled.TabStop = False
        Me.CheckBoxCancelled.Text = "Cancelled (F6)"
        Me.CheckBoxCancelled.UseVisualStyleBackColor = False
        '
        '
        '
        'TextBoxLastUpdate
        '
        Me.TextBoxLastUpdate.BackColor = System.Drawing.Color.White
        Me.TextBoxLastUpdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxLastUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxLastUpdate.ForeColor = System.Drawing.Color.Black
        Me.TextBoxLastUpdate.Location = New System.Drawing.Point(386, 28)
        Me.TextBoxLastUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLastUpdate.Name = "TextBoxLastUpdate"
        Me.TextBoxLastUpdate.ReadOnly = True
        Me.TextBoxLastUpdate.Size = New System.Drawing.Size(150, 13)
        Me.TextBoxLastUpdate.TabIndex = 32
        Me.TextBoxLastUpdate.TabStop = False
        '
        'TextBoxDateCreated
        '
        Me.TextBoxDateCreated.BackColor = System.Drawing.Color.White
        Me.TextBoxDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDateCreated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDateCreated.ForeColor = System.Drawing.Color.Black
        Me.TextBoxDateCreated.Location = New System.Drawing.Point(386, 4)
        Me.TextBoxDateCreated.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.TextBoxDateCreated.Name = "TextBoxDateCreated"
        Me.TextBoxDateCreated.ReadOnly = True
        Me.TextBoxDateCreated.Size = New System.Drawing.Size(150, 13)
        Me.TextBoxDateCreated.TabIndex = 33
        Me.TextBoxDateCreated.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(309, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 24)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Created"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(312, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 26)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Last Updated"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanelTrandet
        '
        Me.TableLayoutPanelTrandet.AutoSize = True
        Me.TableLayoutPanelTrandet.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelTrandet.ColumnCount = 1
        Me.TableLayoutPanelTrandet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.Controls.Add(Me.dgvTranDet, 0, 0)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.TableLayoutPanel7, 0, 2)
        Me.TableLayoutPanelTrandet.Controls.Add(Me.BindingNavigator_TranDet, 0, 4)
        Me.TableLayoutPanelTrandet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelTrandet.Location = New System.Drawing.Point(0, 101)
        Me.TableLayoutPanelTrandet.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelTrandet.Name = "TableLayoutPanelTrandet"
        Me.TableLayoutPanelTrandet.RowCount = 5
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanelTrandet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelTrandet.Size = New System.Drawing.Size(940, 319)
        Me.TableLayoutPanelTrandet.TabIndex = 3
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.check_in, Me.idtrandet, Me.idtran1, Me.idgl4, Me.idclient, Me.idcheck, Me.idloan, Me.idaccount_register})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvTranDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTranDet.Location = New System.Drawing.Point(0, 0)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.Size = New System.Drawing.Size(940, 260)
        Me.dgvTranDet.StandardTab = True
        Me.dgvTranDet.TabIndex = 0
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle10
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.debit.Width = 120
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle11
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.credit.Width = 120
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
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel7.ColumnCount = 12
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 153.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalDebit, 7, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalCredit, 10, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label1, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label9, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 263)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 4)
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(940, 27)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(667, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Totals"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(703, 2)
        Me.TextBoxTotalDebit.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalDebit.Name = "TextBoxTotalDebit"
        Me.TextBoxTotalDebit.ReadOnly = True
        Me.TextBoxTotalDebit.Size = New System.Drawing.Size(114, 21)
        Me.TextBoxTotalDebit.TabIndex = 1
        Me.TextBoxTotalDebit.TabStop = False
        Me.TextBoxTotalDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalCredit
        '
        Me.TextBoxTotalCredit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(822, 2)
        Me.TextBoxTotalCredit.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxTotalCredit.Name = "TextBoxTotalCredit"
        Me.TextBoxTotalCredit.ReadOnly = True
        Me.TextBoxTotalCredit.Size = New System.Drawing.Size(113, 21)
        Me.TextBoxTotalCredit.TabIndex = 2
        Me.TextBoxTotalCredit.TabStop = False
        Me.TextBoxTotalCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(511, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Difference"
        '
        '
        '
        '
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(242, 2)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Search Item"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BindingNavigator_TranDet
        '
        Me.BindingNavigator_TranDet.AddNewItem = Nothing
        Me.BindingNavigator_TranDet.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator_TranDet.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator_TranDet.DeleteItem = Nothing
        Me.BindingNavigator_TranDet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator_TranDet.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator_TranDet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.ToolStripSeparator7, Me.ToolStripButtonTrandetDelete, Me.ToolStripButtonAddTranDet, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.ToolStripTextBoxSearch})
        Me.BindingNavigator_TranDet.Location = New System.Drawing.Point(0, 293)
        Me.BindingNavigator_TranDet.MoveFirstItem = Nothing
        Me.BindingNavigator_TranDet.MoveLastItem = Nothing
        Me.BindingNavigator_TranDet.MoveNextItem = Nothing
        Me.BindingNavigator_TranDet.MovePreviousItem = Nothing
        Me.BindingNavigator_TranDet.Name = "BindingNavigator_TranDet"
        Me.BindingNavigator_TranDet.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator_TranDet.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator_TranDet.Size = New System.Drawing.Size(940, 26)
        Me.BindingNavigator_TranDet.TabIndex = 1
        Me.BindingNavigator_TranDet.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 23)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 26)
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
        '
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButtonTrandetDelete
        '
        Me.ToolStripButtonTrandetDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTrandetDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTrandetDelete.Name = "ToolStripButtonTrandetDelete"
        Me.ToolStripButtonTrandetDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTrandetDelete.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButtonTrandetDelete.Text = "Delete"
        Me.ToolStripButtonTrandetDelete.ToolTipText = "Delete an item"
        '
        '
        '
        '
        '
        'ToolStripButtonAddTranDet
        '
        Me.ToolStripButtonAddTranDet.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonAddTranDet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddTranDet.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ToolStripButtonAddTranDet.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButtonAddTranDet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddTranDet.Name = "ToolStripButtonAddTranDet"
        Me.ToolStripButtonAddTranDet.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripButtonAddTranDet.Size = New System.Drawing.Size(76, 23)
        Me.ToolStripButtonAddTranDet.Text = "Add Item F12"
        Me.ToolStripButtonAddTranDet.ToolTipText = "Add a payment item"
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
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 420)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(940, 80)
        Me.TableLayoutPanel6.TabIndex = 7
        '
        'TextBoxExplanation
        '
        Me.TextBoxExplanation.BackColor = System.Drawing.Color.White
        Me.TextBoxExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxExplanation.ForeColor = System.Drawing.Color.Black
        Me.TextBoxExplanation.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxExplanation.MaxLength = 300
        Me.TextBoxExplanation.Multiline = True
        Me.TextBoxExplanation.Name = "TextBoxExplanation"
        Me.TextBoxExplanation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxExplanation.Size = New System.Drawing.Size(813, 74)
        Me.TextBoxExplanation.TabIndex = 6
        Me.TextBoxExplanation.TabStop = False
        '
        'btnAddExp
        '
        Me.btnAddExp.Location = New System.Drawing.Point(822, 3)
        Me.btnAddExp.Name = "btnAddExp"
        Me.btnAddExp.Size = New System.Drawing.Size(115, 35)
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
        Me.BindingNavigator_Tran.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.ToolStripLabel4, Me.ToolStripSeparator5, Me.ToolStripButtonTranDelete, Me.ToolStripButtonF1Help, Me.ToolStripButtonHotKeys})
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
        Me.BindingNavigatorMoveFirstItem2.Name = "BindingNavigatorMoveFirstItem2"
        Me.BindingNavigatorMoveFirstItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem2.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem2
        '
        Me.BindingNavigatorMovePreviousItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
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
        Me.BindingNavigatorMoveNextItem2.Name = "BindingNavigatorMoveNextItem2"
        Me.BindingNavigatorMoveNextItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem2.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem2
        '
        Me.BindingNavigatorMoveLastItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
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
        Me.ToolStripButtonTranDelete.Name = "ToolStripButtonTranDelete"
        Me.ToolStripButtonTranDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTranDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonTranDelete.Text = "Delete"
        Me.ToolStripButtonTranDelete.ToolTipText = "Delete a document"
        '
        'ToolStripButtonF1Help
        '
        Me.ToolStripButtonF1Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonF1Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonF1Help.Name = "ToolStripButtonF1Help"
        Me.ToolStripButtonF1Help.Size = New System.Drawing.Size(53, 22)
        Me.ToolStripButtonF1Help.Text = "F1-Help"
        Me.ToolStripButtonF1Help.Visible = False
        '
        'ToolStripButtonHotKeys
        '
        Me.ToolStripButtonHotKeys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonHotKeys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHotKeys.Name = "ToolStripButtonHotKeys"
        Me.ToolStripButtonHotKeys.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonHotKeys.Text = "Hot-Keys"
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "d"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn16.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "check_amount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle8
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
        'ButtonGetLoans
        '
        Me.ButtonGetLoans.Name = "ButtonGetLoans"
        Me.ButtonGetLoans.Size = New System.Drawing.Size(115, 35)
        Me.ButtonGetLoans.TabIndex = 50
        Me.ButtonGetLoans.TabStop = False
        Me.ButtonGetLoans.Text = "&Get Loans"
        Me.ButtonGetLoans.UseVisualStyleBackColor = True
        '
        'ButtonImportBalance
        '
        Me.ButtonImportBalance.Name = "ButtonImportBalance"
        Me.ButtonImportBalance.Size = New System.Drawing.Size(115, 35)
        Me.ButtonImportBalance.TabIndex = 51
        Me.ButtonImportBalance.TabStop = False
        Me.ButtonImportBalance.Text = "&Import Balance"
        Me.ButtonImportBalance.UseVisualStyleBackColor = True
        '
        'ButtonSearchAccount
        '
        Me.ButtonSearchAccount.Name = "ButtonSearchAccount"
        Me.ButtonSearchAccount.Size = New System.Drawing.Size(115, 35)
        Me.ButtonSearchAccount.TabIndex = 52
        Me.ButtonSearchAccount.TabStop = False
        Me.ButtonSearchAccount.Text = "Search &Account"
        Me.ButtonSearchAccount.UseVisualStyleBackColor = True
        '
        'CheckBoxAllClient
        '
        Me.CheckBoxAllClient.AutoSize = True
        Me.CheckBoxAllClient.Checked = True
        Me.CheckBoxAllClient.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxAllClient.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxAllClient.Name = "CheckBoxAllClient"
        Me.CheckBoxAllClient.TabIndex = 53
        Me.CheckBoxAllClient.TabStop = False
        Me.CheckBoxAllClient.Text = "All Clients"
        Me.CheckBoxAllClient.UseVisualStyleBackColor = True
        '
        'CheckBoxNoServiceFee
        '
        Me.CheckBoxNoServiceFee.AutoSize = True
        Me.CheckBoxNoServiceFee.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxNoServiceFee.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.CheckBoxNoServiceFee.Name = "CheckBoxNoServiceFee"
        Me.CheckBoxNoServiceFee.TabIndex = 54
        Me.CheckBoxNoServiceFee.TabStop = False
        Me.CheckBoxNoServiceFee.Text = "No Service Fee"
        Me.CheckBoxNoServiceFee.UseVisualStyleBackColor = True
        '
        'RadioButtonByCode
        '
        Me.RadioButtonByCode.AutoSize = True
        Me.RadioButtonByCode.Checked = True
        Me.RadioButtonByCode.ForeColor = System.Drawing.Color.DimGray
        Me.RadioButtonByCode.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.RadioButtonByCode.Name = "RadioButtonByCode"
        Me.RadioButtonByCode.TabIndex = 55
        Me.RadioButtonByCode.TabStop = False
        Me.RadioButtonByCode.Text = "By Code"
        Me.RadioButtonByCode.UseVisualStyleBackColor = True
        '
        'RadioButtonByName
        '
        Me.RadioButtonByName.AutoSize = True
        Me.RadioButtonByName.ForeColor = System.Drawing.Color.DimGray
        Me.RadioButtonByName.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.RadioButtonByName.Name = "RadioButtonByName"
        Me.RadioButtonByName.TabIndex = 56
        Me.RadioButtonByName.TabStop = False
        Me.RadioButtonByName.Text = "By Name"
        Me.RadioButtonByName.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Starting Client:"
        '
        'ComboBoxStartingClient
        '
        Me.ComboBoxStartingClient.FormattingEnabled = True
        Me.ComboBoxStartingClient.Name = "ComboBoxStartingClient"
        Me.ComboBoxStartingClient.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxStartingClient.TabIndex = 57
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Loan Type:"
        '
        'ComboBoxLoanType
        '
        Me.ComboBoxLoanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLoanType.FormattingEnabled = True
        Me.ComboBoxLoanType.Name = "ComboBoxLoanType"
        Me.ComboBoxLoanType.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxLoanType.TabIndex = 58
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(115, 20)
        Me.ProgressBar1.TabIndex = 59
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Search:"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripTextBoxSearch
        '
        Me.ToolStripTextBoxSearch.Name = "ToolStripTextBoxSearch"
        Me.ToolStripTextBoxSearch.Size = New System.Drawing.Size(120, 25)
        '
        'frmTranForwardBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmTranForwardBalance"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Forward Balance"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelTran.ResumeLayout(False)
        Me.TableLayoutPanelTran.PerformLayout()
        Me.TableLayoutPanelTrandet.ResumeLayout(False)
        Me.TableLayoutPanelTrandet.PerformLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.BindingNavigator_TranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_TranDet.ResumeLayout(False)
        Me.BindingNavigator_TranDet.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.BindingNavigator_Tran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator_Tran.ResumeLayout(False)
        Me.BindingNavigator_Tran.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelTrandet As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvTranDet As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigator_TranDet As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnRefreshData As System.Windows.Forms.Button
    Friend WithEvents BindingNavigator_Tran As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBoxExplanation As System.Windows.Forms.TextBox
    Friend WithEvents btnAddExp As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripButtonTrandetDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonTranDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAddTranDet As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTotalDebit As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTotalCredit As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
